Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Me.lblSSPRBursePercent.Location = New System.Drawing.Point(288, 282)
        Me.lblSSPRBursePercent.Name = "lblSSPRBursePercent"
        Me.lblSSPRBursePercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSPRBursePercent.Size = New System.Drawing.Size(17, 17)
        Me.lblSSPRBursePercent.TabIndex = 217
        Me.lblSSPRBursePercent.Text = "%"
        Me.lblSSPRBurse.BackColor = System.Drawing.SystemColors.Info
        Me.lblSSPRBurse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSSPRBurse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSPRBurse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSPRBurse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSPRBurse.Location = New System.Drawing.Point(240, 282)
        Me.lblSSPRBurse.Name = "lblSSPRBurse"
        Me.lblSSPRBurse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSPRBurse.Size = New System.Drawing.Size(41, 17)
        Me.lblSSPRBurse.TabIndex = 218
        Me.lblSSPRBurse.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblReimbursement.BackColor = System.Drawing.SystemColors.Control
        Me.lblReimbursement.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReimbursement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReimbursement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblReimbursement, CType(111, Short))
        Me.lblReimbursement.Location = New System.Drawing.Point(7, 274)
        Me.lblReimbursement.Name = "lblReimbursement"
        Me.lblReimbursement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReimbursement.Size = New System.Drawing.Size(218, 41)
        Me.lblReimbursement.TabIndex = 219
        Me.lblReimbursement.Text = "Reimbursement Threshold as a %age of total NICs, excluding Class 1A "
        Me.lblReimbursement.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSSPRate.BackColor = System.Drawing.SystemColors.Info
        Me.lblSSPRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSSPRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSPRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSPRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSPRate.Location = New System.Drawing.Point(240, 208)
        Me.lblSSPRate.Name = "lblSSPRate"
        Me.lblSSPRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSPRate.Size = New System.Drawing.Size(41, 17)
        Me.lblSSPRate.TabIndex = 220
        Me.lblSSPRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_112.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_112.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_112.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_112, CType(112, Short))
        Me._lblFormLabel_112.Location = New System.Drawing.Point(63, 200)
        Me._lblFormLabel_112.Name = "_lblFormLabel_112"
        Me._lblFormLabel_112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_112.Size = New System.Drawing.Size(162, 33)
        Me._lblFormLabel_112.TabIndex = 221
        Me._lblFormLabel_112.Text = "Weekly SSP Rate at and above the Threshold "
        Me._lblFormLabel_112.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSSPThreshold.BackColor = System.Drawing.SystemColors.Info
        Me.lblSSPThreshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSSPThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSPThreshold.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSPThreshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSPThreshold.Location = New System.Drawing.Point(240, 176)
        Me.lblSSPThreshold.Name = "lblSSPThreshold"
        Me.lblSSPThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSPThreshold.Size = New System.Drawing.Size(41, 17)
        Me.lblSSPThreshold.TabIndex = 222
        Me.lblSSPThreshold.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_113.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_113.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_113.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_113, CType(113, Short))
        Me._lblFormLabel_113.Location = New System.Drawing.Point(37, 168)
        Me._lblFormLabel_113.Name = "_lblFormLabel_113"
        Me._lblFormLabel_113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_113.Size = New System.Drawing.Size(188, 25)
        Me._lblFormLabel_113.TabIndex = 223
        Me._lblFormLabel_113.Text = "Average Weekly Earnings Threshold "
        Me._lblFormLabel_113.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPIWLinkDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblPIWLinkDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPIWLinkDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPIWLinkDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPIWLinkDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPIWLinkDays.Location = New System.Drawing.Point(240, 80)
        Me.lblPIWLinkDays.Name = "lblPIWLinkDays"
        Me.lblPIWLinkDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPIWLinkDays.Size = New System.Drawing.Size(41, 17)
        Me.lblPIWLinkDays.TabIndex = 250
        Me.lblPIWLinkDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_75.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_75.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_75.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_75, CType(75, Short))
        Me._lblFormLabel_75.Location = New System.Drawing.Point(63, 80)
        Me._lblFormLabel_75.Name = "_lblFormLabel_75"
        Me._lblFormLabel_75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_75.Size = New System.Drawing.Size(162, 17)
        Me._lblFormLabel_75.TabIndex = 251
        Me._lblFormLabel_75.Text = "PIW Link Days"
        Me._lblFormLabel_75.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWaitingDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblWaitingDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWaitingDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaitingDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitingDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaitingDays.Location = New System.Drawing.Point(240, 112)
        Me.lblWaitingDays.Name = "lblWaitingDays"
        Me.lblWaitingDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaitingDays.Size = New System.Drawing.Size(41, 17)
        Me.lblWaitingDays.TabIndex = 252
        Me.lblWaitingDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_84.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_84.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_84.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_84, CType(84, Short))
        Me._lblFormLabel_84.Location = New System.Drawing.Point(63, 112)
        Me._lblFormLabel_84.Name = "_lblFormLabel_84"
        Me._lblFormLabel_84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_84.Size = New System.Drawing.Size(162, 17)
        Me._lblFormLabel_84.TabIndex = 253
        Me._lblFormLabel_84.Text = "Waiting Days"
        Me._lblFormLabel_84.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMaxWeeksSSP.BackColor = System.Drawing.SystemColors.Info
        Me.lblMaxWeeksSSP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxWeeksSSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxWeeksSSP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxWeeksSSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxWeeksSSP.Location = New System.Drawing.Point(240, 144)
        Me.lblMaxWeeksSSP.Name = "lblMaxWeeksSSP"
        Me.lblMaxWeeksSSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxWeeksSSP.Size = New System.Drawing.Size(41, 17)
        Me.lblMaxWeeksSSP.TabIndex = 254
        Me.lblMaxWeeksSSP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_86.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_86.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_86.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_86, CType(86, Short))
        Me._lblFormLabel_86.Location = New System.Drawing.Point(63, 144)
        Me._lblFormLabel_86.Name = "_lblFormLabel_86"
        Me._lblFormLabel_86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_86.Size = New System.Drawing.Size(162, 17)
        Me._lblFormLabel_86.TabIndex = 255
        Me._lblFormLabel_86.Text = "Maximum weeks SSP Payable"
        Me._lblFormLabel_86.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._tabRates_TabPage7.Controls.Add(Me.Frame2)
        Me._tabRates_TabPage7.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage7.Name = "_tabRates_TabPage7"
        Me._tabRates_TabPage7.Size = New System.Drawing.Size(542, 395)
        Me._tabRates_TabPage7.TabIndex = 7
        Me._tabRates_TabPage7.Text = "SMP/SAP/SPP "
        Me._tabRates_TabPage7.UseVisualStyleBackColor = True
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblSAPMaxHigher)
        Me.Frame2.Controls.Add(Me.lblShPPSplitDays)
        Me.Frame2.Controls.Add(Me.lblSMPCol5)
        Me.Frame2.Controls.Add(Me.lblShPPHigher)
        Me.Frame2.Controls.Add(Me.lblShPPLower)
        Me.Frame2.Controls.Add(Me.lblShPPStd)
        Me.Frame2.Controls.Add(Me.lblShPPPrior)
        Me.Frame2.Controls.Add(Me.lblShPPMaxWksatStdRateAfterDate)
        Me.Frame2.Controls.Add(Me.lblKITDays)
        Me.Frame2.Controls.Add(Me.lblSMPKITDays)
        Me.Frame2.Controls.Add(Me.lblSPPKITDays)
        Me.Frame2.Controls.Add(Me.lblSPPAKITDays)
        Me.Frame2.Controls.Add(Me.lblSAPKITDays)
        Me.Frame2.Controls.Add(Me._lblFormLabel_114)
        Me.Frame2.Controls.Add(Me._lblFormLabel_115)
        Me.Frame2.Controls.Add(Me._lblFormLabel_116)
        Me.Frame2.Controls.Add(Me.lblNoSERComp)
        Me.Frame2.Controls.Add(Me._lblFormLabel_117)
        Me.Frame2.Controls.Add(Me.lblNoSERClaim)
        Me.Frame2.Controls.Add(Me._lblFormLabel_118)
        Me.Frame2.Controls.Add(Me._lblFormLabel_119)
        Me.Frame2.Controls.Add(Me._lblFormLabel_120)
        Me.Frame2.Controls.Add(Me._lblFormLabel_121)
        Me.Frame2.Controls.Add(Me.lblSERComp)
        Me.Frame2.Controls.Add(Me._lblFormLabel_122)
        Me.Frame2.Controls.Add(Me._lblFormLabel_123)
        Me.Frame2.Controls.Add(Me.lblSERClaim)
        Me.Frame2.Controls.Add(Me._lblFormLabel_124)
        Me.Frame2.Controls.Add(Me.lblSMPLower)
        Me.Frame2.Controls.Add(Me.lblSMPHigher)
        Me.Frame2.Controls.Add(Me.lblSMPCol1)
        Me.Frame2.Controls.Add(Me.lblSMPCol4)
        Me.Frame2.Controls.Add(Me.lblSMPCol2)
        Me.Frame2.Controls.Add(Me.lblSMPCol3)
        Me.Frame2.Controls.Add(Me._lblFormLabel_132)
        Me.Frame2.Controls.Add(Me._lblFormLabel_133)
        Me.Frame2.Controls.Add(Me._lblFormLabel_134)
        Me.Frame2.Controls.Add(Me.lblSPPAHigher)
        Me.Frame2.Controls.Add(Me.lblSPPHigher)
        Me.Frame2.Controls.Add(Me.lblSAPHigher)
        Me.Frame2.Controls.Add(Me.lblSPPLower)
        Me.Frame2.Controls.Add(Me.lblSPPALower)
        Me.Frame2.Controls.Add(Me.lblSAPLower)
        Me.Frame2.Controls.Add(Me.lblSMPStd)
        Me.Frame2.Controls.Add(Me.lblSPPStd)
        Me.Frame2.Controls.Add(Me.lblSPPAStd)
        Me.Frame2.Controls.Add(Me.lblSAPStd)
        Me.Frame2.Controls.Add(Me.lblSMPMaxHigher)
        Me.Frame2.Controls.Add(Me.lblSMPPrior)
        Me.Frame2.Controls.Add(Me.lblSPPAPrior)
        Me.Frame2.Controls.Add(Me.lblSPPPrior)
        Me.Frame2.Controls.Add(Me.lblSAPPrior)
        Me.Frame2.Controls.Add(Me._lblFormLabel_135)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.lblAfterDate)
        Me.Frame2.Controls.Add(Me.lblSMPMaxWksatStdRateAfterDate)
        Me.Frame2.Controls.Add(Me.lblMaxWksatSTDRate2)
        Me.Frame2.Controls.Add(Me.lblSAPMaxWksatStdRateAfterDate)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 27)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(425, 349)
        Me.Frame2.TabIndex = 382
        Me.Frame2.TabStop = False
        Me.lblSAPMaxHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPMaxHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPMaxHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPMaxHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPMaxHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPMaxHigher.Location = New System.Drawing.Point(308, 73)
        Me.lblSAPMaxHigher.Name = "lblSAPMaxHigher"
        Me.lblSAPMaxHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPMaxHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPMaxHigher.TabIndex = 441
        Me.lblSAPMaxHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPSplitDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPSplitDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPSplitDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPSplitDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPSplitDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPSplitDays.Location = New System.Drawing.Point(356, 156)
        Me.lblShPPSplitDays.Name = "lblShPPSplitDays"
        Me.lblShPPSplitDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPSplitDays.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPSplitDays.TabIndex = 440
        Me.lblShPPSplitDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPCol5.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPCol5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPCol5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPCol5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPCol5.Location = New System.Drawing.Point(367, 17)
        Me.lblSMPCol5.Name = "lblSMPCol5"
        Me.lblSMPCol5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPCol5.Size = New System.Drawing.Size(34, 13)
        Me.lblSMPCol5.TabIndex = 439
        Me.lblSMPCol5.Text = "ShPP"
        Me.lblSMPCol5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPHigher.Location = New System.Drawing.Point(358, 217)
        Me.lblShPPHigher.Name = "lblShPPHigher"
        Me.lblShPPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPHigher.TabIndex = 438
        Me.lblShPPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPLower.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPLower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPLower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPLower.Location = New System.Drawing.Point(358, 193)
        Me.lblShPPLower.Name = "lblShPPLower"
        Me.lblShPPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPLower.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPLower.TabIndex = 437
        Me.lblShPPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPStd.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPStd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPStd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPStd.Location = New System.Drawing.Point(357, 101)
        Me.lblShPPStd.Name = "lblShPPStd"
        Me.lblShPPStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPStd.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPStd.TabIndex = 436
        Me.lblShPPStd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPPrior.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPPrior.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPPrior.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPPrior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPPrior.Location = New System.Drawing.Point(357, 45)
        Me.lblShPPPrior.Name = "lblShPPPrior"
        Me.lblShPPPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPPrior.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPPrior.TabIndex = 435
        Me.lblShPPPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShPPMaxWksatStdRateAfterDate.BackColor = System.Drawing.SystemColors.Info
        Me.lblShPPMaxWksatStdRateAfterDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShPPMaxWksatStdRateAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPPMaxWksatStdRateAfterDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPPMaxWksatStdRateAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPPMaxWksatStdRateAfterDate.Location = New System.Drawing.Point(357, 128)
        Me.lblShPPMaxWksatStdRateAfterDate.Name = "lblShPPMaxWksatStdRateAfterDate"
        Me.lblShPPMaxWksatStdRateAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPPMaxWksatStdRateAfterDate.Size = New System.Drawing.Size(43, 21)
        Me.lblShPPMaxWksatStdRateAfterDate.TabIndex = 434
        Me.lblShPPMaxWksatStdRateAfterDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblKITDays.BackColor = System.Drawing.SystemColors.Control
        Me.lblKITDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKITDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKITDays.Location = New System.Drawing.Point(26, 160)
        Me.lblKITDays.Name = "lblKITDays"
        Me.lblKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKITDays.Size = New System.Drawing.Size(113, 23)
        Me.lblKITDays.TabIndex = 433
        Me.lblKITDays.Text = "Max KIT/SPLIT Days"
        Me.lblKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPKITDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPKITDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPKITDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPKITDays.Location = New System.Drawing.Point(164, 154)
        Me.lblSMPKITDays.Name = "lblSMPKITDays"
        Me.lblSMPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPKITDays.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPKITDays.TabIndex = 432
        Me.lblSMPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPKITDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPKITDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPKITDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPKITDays.Location = New System.Drawing.Point(211, 155)
        Me.lblSPPKITDays.Name = "lblSPPKITDays"
        Me.lblSPPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPKITDays.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPKITDays.TabIndex = 431
        Me.lblSPPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPAKITDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPAKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPAKITDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPAKITDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPAKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPAKITDays.Location = New System.Drawing.Point(259, 155)
        Me.lblSPPAKITDays.Name = "lblSPPAKITDays"
        Me.lblSPPAKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPAKITDays.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPAKITDays.TabIndex = 430
        Me.lblSPPAKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPKITDays.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPKITDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPKITDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPKITDays.Location = New System.Drawing.Point(307, 155)
        Me.lblSAPKITDays.Name = "lblSAPKITDays"
        Me.lblSAPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPKITDays.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPKITDays.TabIndex = 429
        Me.lblSAPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_114.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_114.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_114.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_114, CType(114, Short))
        Me._lblFormLabel_114.Location = New System.Drawing.Point(88, 296)
        Me._lblFormLabel_114.Name = "_lblFormLabel_114"
        Me._lblFormLabel_114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_114.Size = New System.Drawing.Size(151, 23)
        Me._lblFormLabel_114.TabIndex = 428
        Me._lblFormLabel_114.Text = "If SER does NOT apply ..."
        Me._lblFormLabel_114.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_115.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_115.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_115.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_115, CType(115, Short))
        Me._lblFormLabel_115.Location = New System.Drawing.Point(402, 296)
        Me._lblFormLabel_115.Name = "_lblFormLabel_115"
        Me._lblFormLabel_115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_115.Size = New System.Drawing.Size(17, 21)
        Me._lblFormLabel_115.TabIndex = 427
        Me._lblFormLabel_115.Text = "%"
        Me._lblFormLabel_116.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_116.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_116.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_116, CType(116, Short))
        Me._lblFormLabel_116.Location = New System.Drawing.Point(402, 320)
        Me._lblFormLabel_116.Name = "_lblFormLabel_116"
        Me._lblFormLabel_116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_116.Size = New System.Drawing.Size(17, 21)
        Me._lblFormLabel_116.TabIndex = 426
        Me._lblFormLabel_116.Text = "%"
        Me.lblNoSERComp.BackColor = System.Drawing.SystemColors.Info
        Me.lblNoSERComp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNoSERComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoSERComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoSERComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoSERComp.Location = New System.Drawing.Point(356, 320)
        Me.lblNoSERComp.Name = "lblNoSERComp"
        Me.lblNoSERComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoSERComp.Size = New System.Drawing.Size(43, 21)
        Me.lblNoSERComp.TabIndex = 425
        Me.lblNoSERComp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_117.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_117.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_117.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_117, CType(117, Short))
        Me._lblFormLabel_117.Location = New System.Drawing.Point(181, 320)
        Me._lblFormLabel_117.Name = "_lblFormLabel_117"
        Me._lblFormLabel_117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_117.Size = New System.Drawing.Size(166, 21)
        Me._lblFormLabel_117.TabIndex = 424
        Me._lblFormLabel_117.Text = "NIC Compensation"
        Me._lblFormLabel_117.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblNoSERClaim.BackColor = System.Drawing.SystemColors.Info
        Me.lblNoSERClaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNoSERClaim.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoSERClaim.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoSERClaim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoSERClaim.Location = New System.Drawing.Point(356, 296)
        Me.lblNoSERClaim.Name = "lblNoSERClaim"
        Me.lblNoSERClaim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoSERClaim.Size = New System.Drawing.Size(43, 21)
        Me.lblNoSERClaim.TabIndex = 423
        Me.lblNoSERClaim.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_118.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_118.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_118.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_118, CType(118, Short))
        Me._lblFormLabel_118.Location = New System.Drawing.Point(253, 296)
        Me._lblFormLabel_118.Name = "_lblFormLabel_118"
        Me._lblFormLabel_118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_118.Size = New System.Drawing.Size(94, 21)
        Me._lblFormLabel_118.TabIndex = 422
        Me._lblFormLabel_118.Text = "SMP Reclaimable"
        Me._lblFormLabel_118.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_119.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_119.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_119.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_119, CType(119, Short))
        Me._lblFormLabel_119.Location = New System.Drawing.Point(112, 248)
        Me._lblFormLabel_119.Name = "_lblFormLabel_119"
        Me._lblFormLabel_119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_119.Size = New System.Drawing.Size(127, 23)
        Me._lblFormLabel_119.TabIndex = 421
        Me._lblFormLabel_119.Text = "If SER applies ..."
        Me._lblFormLabel_119.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_120.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_120.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_120.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_120, CType(120, Short))
        Me._lblFormLabel_120.Location = New System.Drawing.Point(402, 248)
        Me._lblFormLabel_120.Name = "_lblFormLabel_120"
        Me._lblFormLabel_120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_120.Size = New System.Drawing.Size(17, 21)
        Me._lblFormLabel_120.TabIndex = 420
        Me._lblFormLabel_120.Text = "%"
        Me._lblFormLabel_121.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_121.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_121.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_121, CType(121, Short))
        Me._lblFormLabel_121.Location = New System.Drawing.Point(402, 272)
        Me._lblFormLabel_121.Name = "_lblFormLabel_121"
        Me._lblFormLabel_121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_121.Size = New System.Drawing.Size(17, 21)
        Me._lblFormLabel_121.TabIndex = 419
        Me._lblFormLabel_121.Text = "%"
        Me.lblSERComp.BackColor = System.Drawing.SystemColors.Info
        Me.lblSERComp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSERComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSERComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSERComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSERComp.Location = New System.Drawing.Point(356, 272)
        Me.lblSERComp.Name = "lblSERComp"
        Me.lblSERComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSERComp.Size = New System.Drawing.Size(43, 21)
        Me.lblSERComp.TabIndex = 418
        Me.lblSERComp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_122.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_122.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_122.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_122, CType(122, Short))
        Me._lblFormLabel_122.Location = New System.Drawing.Point(178, 272)
        Me._lblFormLabel_122.Name = "_lblFormLabel_122"
        Me._lblFormLabel_122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_122.Size = New System.Drawing.Size(169, 21)
        Me._lblFormLabel_122.TabIndex = 417
        Me._lblFormLabel_122.Text = "NIC Compensation"
        Me._lblFormLabel_122.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_123.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_123.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_123.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_123, CType(123, Short))
        Me._lblFormLabel_123.Location = New System.Drawing.Point(402, 216)
        Me._lblFormLabel_123.Name = "_lblFormLabel_123"
        Me._lblFormLabel_123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_123.Size = New System.Drawing.Size(17, 21)
        Me._lblFormLabel_123.TabIndex = 416
        Me._lblFormLabel_123.Text = "%"
        Me.lblSERClaim.BackColor = System.Drawing.SystemColors.Info
        Me.lblSERClaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSERClaim.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSERClaim.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSERClaim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSERClaim.Location = New System.Drawing.Point(356, 248)
        Me.lblSERClaim.Name = "lblSERClaim"
        Me.lblSERClaim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSERClaim.Size = New System.Drawing.Size(43, 21)
        Me.lblSERClaim.TabIndex = 415
        Me.lblSERClaim.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_124.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_124.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_124.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_124.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_124, CType(124, Short))
        Me._lblFormLabel_124.Location = New System.Drawing.Point(245, 248)
        Me._lblFormLabel_124.Name = "_lblFormLabel_124"
        Me._lblFormLabel_124.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_124.Size = New System.Drawing.Size(102, 21)
        Me._lblFormLabel_124.TabIndex = 414
        Me._lblFormLabel_124.Text = "SMP Reclaimable"
        Me._lblFormLabel_124.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPLower.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPLower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPLower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPLower.Location = New System.Drawing.Point(164, 192)
        Me.lblSMPLower.Name = "lblSMPLower"
        Me.lblSMPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPLower.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPLower.TabIndex = 413
        Me.lblSMPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPHigher.Location = New System.Drawing.Point(164, 216)
        Me.lblSMPHigher.Name = "lblSMPHigher"
        Me.lblSMPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPHigher.TabIndex = 412
        Me.lblSMPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPCol1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPCol1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPCol1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPCol1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblSMPCol1, CType(87, Short))
        Me.lblSMPCol1.Location = New System.Drawing.Point(160, 16)
        Me.lblSMPCol1.Name = "lblSMPCol1"
        Me.lblSMPCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPCol1.Size = New System.Drawing.Size(41, 13)
        Me.lblSMPCol1.TabIndex = 411
        Me.lblSMPCol1.Text = "SMP"
        Me.lblSMPCol1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPCol4.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPCol4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPCol4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPCol4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblSMPCol4, CType(98, Short))
        Me.lblSMPCol4.Location = New System.Drawing.Point(320, 16)
        Me.lblSMPCol4.Name = "lblSMPCol4"
        Me.lblSMPCol4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPCol4.Size = New System.Drawing.Size(29, 13)
        Me.lblSMPCol4.TabIndex = 410
        Me.lblSMPCol4.Text = "SAP"
        Me.lblSMPCol4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPCol2.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPCol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPCol2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPCol2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblSMPCol2, CType(130, Short))
        Me.lblSMPCol2.Location = New System.Drawing.Point(216, 16)
        Me.lblSMPCol2.Name = "lblSMPCol2"
        Me.lblSMPCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPCol2.Size = New System.Drawing.Size(36, 13)
        Me.lblSMPCol2.TabIndex = 409
        Me.lblSMPCol2.Text = "SPP"
        Me.lblSMPCol2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPCol3.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPCol3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPCol3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPCol3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblSMPCol3, CType(131, Short))
        Me.lblSMPCol3.Location = New System.Drawing.Point(264, 16)
        Me.lblSMPCol3.Name = "lblSMPCol3"
        Me.lblSMPCol3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPCol3.Size = New System.Drawing.Size(35, 13)
        Me.lblSMPCol3.TabIndex = 408
        Me.lblSMPCol3.Text = "SPPA"
        Me.lblSMPCol3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_132.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_132.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_132.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_132.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_132, CType(132, Short))
        Me._lblFormLabel_132.Location = New System.Drawing.Point(2, 46)
        Me._lblFormLabel_132.Name = "_lblFormLabel_132"
        Me._lblFormLabel_132.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_132.Size = New System.Drawing.Size(149, 23)
        Me._lblFormLabel_132.TabIndex = 407
        Me._lblFormLabel_132.Text = "Prior Weeks of Employment"
        Me._lblFormLabel_132.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_133.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_133.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_133.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_133.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_133, CType(133, Short))
        Me._lblFormLabel_133.Location = New System.Drawing.Point(2, 75)
        Me._lblFormLabel_133.Name = "_lblFormLabel_133"
        Me._lblFormLabel_133.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_133.Size = New System.Drawing.Size(148, 23)
        Me._lblFormLabel_133.TabIndex = 406
        Me._lblFormLabel_133.Text = "Max weeks at higher rate"
        Me._lblFormLabel_133.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_134.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_134.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_134.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_134.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_134, CType(134, Short))
        Me._lblFormLabel_134.Location = New System.Drawing.Point(2, 100)
        Me._lblFormLabel_134.Name = "_lblFormLabel_134"
        Me._lblFormLabel_134.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_134.Size = New System.Drawing.Size(148, 23)
        Me._lblFormLabel_134.TabIndex = 405
        Me._lblFormLabel_134.Text = "Max weeks at standard  rate"
        Me._lblFormLabel_134.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPAHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPAHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPAHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPAHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPAHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPAHigher.Location = New System.Drawing.Point(261, 216)
        Me.lblSPPAHigher.Name = "lblSPPAHigher"
        Me.lblSPPAHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPAHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPAHigher.TabIndex = 404
        Me.lblSPPAHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPHigher.Location = New System.Drawing.Point(213, 216)
        Me.lblSPPHigher.Name = "lblSPPHigher"
        Me.lblSPPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPHigher.TabIndex = 403
        Me.lblSPPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPHigher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPHigher.Location = New System.Drawing.Point(309, 216)
        Me.lblSAPHigher.Name = "lblSAPHigher"
        Me.lblSAPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPHigher.TabIndex = 402
        Me.lblSAPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPLower.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPLower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPLower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPLower.Location = New System.Drawing.Point(213, 192)
        Me.lblSPPLower.Name = "lblSPPLower"
        Me.lblSPPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPLower.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPLower.TabIndex = 401
        Me.lblSPPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
    End Sub
End Class
