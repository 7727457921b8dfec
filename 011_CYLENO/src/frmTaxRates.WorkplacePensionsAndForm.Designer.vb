Option Strict Off
Option Explicit On

Partial Class frmTaxRates
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()
		'This method is required for Windows Form Designer support.
		'Do not change the method contents inside the source code editor. The Forms designer might
		'not be able to load this method if it was changed manually.
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(52, 14)
		Me.Label43.TabIndex = 516
		Me.Label43.Text = "Quarterly"
		Me.lblWPenAutoEnroleTrigQuarterly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrigQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrigQuarterly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrigQuarterly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrigQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrigQuarterly.Location = New System.Drawing.Point(326, 236)
		Me.lblWPenAutoEnroleTrigQuarterly.Name = "lblWPenAutoEnroleTrigQuarterly"
		Me.lblWPenAutoEnroleTrigQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrigQuarterly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrigQuarterly.TabIndex = 515
		Me.lblWPenAutoEnroleTrigQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label45.AutoSize = True
		Me.Label45.Location = New System.Drawing.Point(274, 203)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(51, 14)
		Me.Label45.TabIndex = 514
		Me.Label45.Text = "4 Weekly"
		Me.lblWPenAutoEnroleTrig4Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrig4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrig4Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrig4Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrig4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrig4Weekly.Location = New System.Drawing.Point(326, 204)
		Me.lblWPenAutoEnroleTrig4Weekly.Name = "lblWPenAutoEnroleTrig4Weekly"
		Me.lblWPenAutoEnroleTrig4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrig4Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrig4Weekly.TabIndex = 513
		Me.lblWPenAutoEnroleTrig4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label47.BackColor = System.Drawing.SystemColors.Control
		Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label47.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label47.Location = New System.Drawing.Point(274, 172)
		Me.Label47.Name = "Label47"
		Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label47.Size = New System.Drawing.Size(51, 17)
		Me.Label47.TabIndex = 512
		Me.Label47.Text = "2 Weekly"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenAutoEnroleTrig2Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrig2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrig2Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrig2Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrig2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrig2Weekly.Location = New System.Drawing.Point(326, 172)
		Me.lblWPenAutoEnroleTrig2Weekly.Name = "lblWPenAutoEnroleTrig2Weekly"
		Me.lblWPenAutoEnroleTrig2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrig2Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrig2Weekly.TabIndex = 511
		Me.lblWPenAutoEnroleTrig2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label49.BackColor = System.Drawing.SystemColors.Control
		Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label49.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label49.Location = New System.Drawing.Point(274, 140)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(45, 17)
		Me.Label49.TabIndex = 510
		Me.Label49.Text = "Monthly"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenAutoEnroleTrigMonthly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrigMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrigMonthly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrigMonthly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrigMonthly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrigMonthly.Location = New System.Drawing.Point(326, 140)
		Me.lblWPenAutoEnroleTrigMonthly.Name = "lblWPenAutoEnroleTrigMonthly"
		Me.lblWPenAutoEnroleTrigMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrigMonthly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrigMonthly.TabIndex = 509
		Me.lblWPenAutoEnroleTrigMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label53.BackColor = System.Drawing.SystemColors.Control
		Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label53.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label53.Location = New System.Drawing.Point(276, 108)
		Me.Label53.Name = "Label53"
		Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label53.Size = New System.Drawing.Size(43, 17)
		Me.Label53.TabIndex = 508
		Me.Label53.Text = "Weekly"
		Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenAutoEnroleTrigWeekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrigWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrigWeekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrigWeekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrigWeekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrigWeekly.Location = New System.Drawing.Point(326, 108)
		Me.lblWPenAutoEnroleTrigWeekly.Name = "lblWPenAutoEnroleTrigWeekly"
		Me.lblWPenAutoEnroleTrigWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrigWeekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrigWeekly.TabIndex = 507
		Me.lblWPenAutoEnroleTrigWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label57.BackColor = System.Drawing.Color.Transparent
		Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label57.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label57.Location = New System.Drawing.Point(278, 76)
		Me.Label57.Name = "Label57"
		Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label57.Size = New System.Drawing.Size(41, 17)
		Me.Label57.TabIndex = 506
		Me.Label57.Text = "Annual"
		Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenAutoEnroleTrigAnnual.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenAutoEnroleTrigAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenAutoEnroleTrigAnnual.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenAutoEnroleTrigAnnual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenAutoEnroleTrigAnnual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenAutoEnroleTrigAnnual.Location = New System.Drawing.Point(326, 76)
		Me.lblWPenAutoEnroleTrigAnnual.Name = "lblWPenAutoEnroleTrigAnnual"
		Me.lblWPenAutoEnroleTrigAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenAutoEnroleTrigAnnual.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenAutoEnroleTrigAnnual.TabIndex = 505
		Me.lblWPenAutoEnroleTrigAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(150, 270)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(48, 14)
		Me.Label21.TabIndex = 504
		Me.Label21.Text = "Biannual"
		Me.lblWPenQEUETBiannual.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUETBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUETBiannual.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUETBiannual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUETBiannual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUETBiannual.Location = New System.Drawing.Point(202, 271)
		Me.lblWPenQEUETBiannual.Name = "lblWPenQEUETBiannual"
		Me.lblWPenQEUETBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUETBiannual.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUETBiannual.TabIndex = 503
		Me.lblWPenQEUETBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(150, 235)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(52, 14)
		Me.Label23.TabIndex = 502
		Me.Label23.Text = "Quarterly"
		Me.lblWPenQEUETQuarterly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUETQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUETQuarterly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUETQuarterly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUETQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUETQuarterly.Location = New System.Drawing.Point(202, 236)
		Me.lblWPenQEUETQuarterly.Name = "lblWPenQEUETQuarterly"
		Me.lblWPenQEUETQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUETQuarterly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUETQuarterly.TabIndex = 501
		Me.lblWPenQEUETQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label25.AutoSize = True
		Me.Label25.Location = New System.Drawing.Point(150, 203)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(51, 14)
		Me.Label25.TabIndex = 500
		Me.Label25.Text = "4 Weekly"
		Me.lblWPenQEUET4Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUET4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUET4Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUET4Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUET4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUET4Weekly.Location = New System.Drawing.Point(202, 204)
		Me.lblWPenQEUET4Weekly.Name = "lblWPenQEUET4Weekly"
		Me.lblWPenQEUET4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUET4Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUET4Weekly.TabIndex = 499
		Me.lblWPenQEUET4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(150, 172)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(51, 17)
		Me.Label27.TabIndex = 498
		Me.Label27.Text = "2 Weekly"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQEUET2Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUET2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUET2Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUET2Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUET2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUET2Weekly.Location = New System.Drawing.Point(202, 172)
		Me.lblWPenQEUET2Weekly.Name = "lblWPenQEUET2Weekly"
		Me.lblWPenQEUET2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUET2Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUET2Weekly.TabIndex = 497
		Me.lblWPenQEUET2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(150, 140)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(45, 17)
		Me.Label29.TabIndex = 496
		Me.Label29.Text = "Monthly"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQEUETMonthly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUETMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUETMonthly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUETMonthly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUETMonthly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUETMonthly.Location = New System.Drawing.Point(202, 140)
		Me.lblWPenQEUETMonthly.Name = "lblWPenQEUETMonthly"
		Me.lblWPenQEUETMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUETMonthly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUETMonthly.TabIndex = 495
		Me.lblWPenQEUETMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(152, 108)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(43, 17)
		Me.Label36.TabIndex = 494
		Me.Label36.Text = "Weekly"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQEUETWeekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUETWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUETWeekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUETWeekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUETWeekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUETWeekly.Location = New System.Drawing.Point(202, 108)
		Me.lblWPenQEUETWeekly.Name = "lblWPenQEUETWeekly"
		Me.lblWPenQEUETWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUETWeekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUETWeekly.TabIndex = 493
		Me.lblWPenQEUETWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label38.BackColor = System.Drawing.Color.Transparent
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(154, 76)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(41, 17)
		Me.Label38.TabIndex = 492
		Me.Label38.Text = "Annual"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQEUETAnnual.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQEUETAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQEUETAnnual.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQEUETAnnual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQEUETAnnual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQEUETAnnual.Location = New System.Drawing.Point(202, 76)
		Me.lblWPenQEUETAnnual.Name = "lblWPenQEUETAnnual"
		Me.lblWPenQEUETAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQEUETAnnual.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQEUETAnnual.TabIndex = 491
		Me.lblWPenQEUETAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label34.AutoSize = True
		Me.Label34.Location = New System.Drawing.Point(12, 270)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(48, 14)
		Me.Label34.TabIndex = 490
		Me.Label34.Text = "Biannual"
		Me.lblWPenQELETBiannual.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELETBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELETBiannual.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELETBiannual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELETBiannual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELETBiannual.Location = New System.Drawing.Point(64, 271)
		Me.lblWPenQELETBiannual.Name = "lblWPenQELETBiannual"
		Me.lblWPenQELETBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELETBiannual.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELETBiannual.TabIndex = 489
		Me.lblWPenQELETBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label32.AutoSize = True
		Me.Label32.Location = New System.Drawing.Point(12, 235)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(52, 14)
		Me.Label32.TabIndex = 488
		Me.Label32.Text = "Quarterly"
		Me.lblWPenQELETQuarterly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELETQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELETQuarterly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELETQuarterly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELETQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELETQuarterly.Location = New System.Drawing.Point(64, 236)
		Me.lblWPenQELETQuarterly.Name = "lblWPenQELETQuarterly"
		Me.lblWPenQELETQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELETQuarterly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELETQuarterly.TabIndex = 487
		Me.lblWPenQELETQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label31.AutoSize = True
		Me.Label31.Location = New System.Drawing.Point(12, 203)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(51, 14)
		Me.Label31.TabIndex = 486
		Me.Label31.Text = "4 Weekly"
		Me.lblWPenQELET4Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELET4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELET4Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELET4Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELET4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELET4Weekly.Location = New System.Drawing.Point(64, 204)
		Me.lblWPenQELET4Weekly.Name = "lblWPenQELET4Weekly"
		Me.lblWPenQELET4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELET4Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELET4Weekly.TabIndex = 485
		Me.lblWPenQELET4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label41.AutoSize = True
		Me.Label41.Location = New System.Drawing.Point(323, 48)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(41, 14)
		Me.Label41.TabIndex = 484
		Me.Label41.Text = "Trigger"
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(323, 31)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(60, 14)
		Me.Label19.TabIndex = 483
		Me.Label19.Text = "Enrolement"
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(323, 16)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(55, 14)
		Me.Label16.TabIndex = 482
		Me.Label16.Text = "Automatic"
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(179, 46)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(87, 14)
		Me.Label9.TabIndex = 481
		Me.Label9.Text = "Upper Threshold"
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(20, 46)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(90, 14)
		Me.Label7.TabIndex = 480
		Me.Label7.Text = "Lower Threshold"
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(101, 28)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(100, 14)
		Me.Label5.TabIndex = 479
		Me.Label5.Text = "Qualifying Earnings"
		Me.Label50.BackColor = System.Drawing.SystemColors.Control
		Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label50.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label50.Location = New System.Drawing.Point(12, 172)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(51, 17)
		Me.Label50.TabIndex = 448
		Me.Label50.Text = "2 Weekly"
		Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQELET2Weekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELET2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELET2Weekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELET2Weekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELET2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELET2Weekly.Location = New System.Drawing.Point(64, 172)
		Me.lblWPenQELET2Weekly.Name = "lblWPenQELET2Weekly"
		Me.lblWPenQELET2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELET2Weekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELET2Weekly.TabIndex = 447
		Me.lblWPenQELET2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label54.BackColor = System.Drawing.SystemColors.Control
		Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label54.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label54.Location = New System.Drawing.Point(12, 140)
		Me.Label54.Name = "Label54"
		Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label54.Size = New System.Drawing.Size(45, 17)
		Me.Label54.TabIndex = 444
		Me.Label54.Text = "Monthly"
		Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQELETMonthly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELETMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELETMonthly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELETMonthly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELETMonthly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELETMonthly.Location = New System.Drawing.Point(64, 140)
		Me.lblWPenQELETMonthly.Name = "lblWPenQELETMonthly"
		Me.lblWPenQELETMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELETMonthly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELETMonthly.TabIndex = 443
		Me.lblWPenQELETMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label58.BackColor = System.Drawing.SystemColors.Control
		Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label58.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label58.Location = New System.Drawing.Point(14, 108)
		Me.Label58.Name = "Label58"
		Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label58.Size = New System.Drawing.Size(43, 17)
		Me.Label58.TabIndex = 440
		Me.Label58.Text = "Weekly"
		Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQELETWeekly.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELETWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELETWeekly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELETWeekly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELETWeekly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELETWeekly.Location = New System.Drawing.Point(64, 108)
		Me.lblWPenQELETWeekly.Name = "lblWPenQELETWeekly"
		Me.lblWPenQELETWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELETWeekly.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELETWeekly.TabIndex = 439
		Me.lblWPenQELETWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label62.BackColor = System.Drawing.Color.Transparent
		Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label62.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label62.Location = New System.Drawing.Point(16, 76)
		Me.Label62.Name = "Label62"
		Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label62.Size = New System.Drawing.Size(41, 17)
		Me.Label62.TabIndex = 436
		Me.Label62.Text = "Annual"
		Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWPenQELETAnnual.BackColor = System.Drawing.SystemColors.Info
		Me.lblWPenQELETAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWPenQELETAnnual.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWPenQELETAnnual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWPenQELETAnnual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWPenQELETAnnual.Location = New System.Drawing.Point(64, 76)
		Me.lblWPenQELETAnnual.Name = "lblWPenQELETAnnual"
		Me.lblWPenQELETAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWPenQELETAnnual.Size = New System.Drawing.Size(57, 17)
		Me.lblWPenQELETAnnual.TabIndex = 435
		Me.lblWPenQELETAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_26.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_26, CType(26, Short))
		Me._lblC1_26.Location = New System.Drawing.Point(264, 112)
		Me._lblC1_26.Name = "_lblC1_26"
		Me._lblC1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_26.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_26.TabIndex = 231
		Me._lblC1_26.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_25.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_25, CType(25, Short))
		Me._lblC1_25.Location = New System.Drawing.Point(264, 112)
		Me._lblC1_25.Name = "_lblC1_25"
		Me._lblC1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_25.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_25.TabIndex = 230
		Me._lblC1_25.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AcceptButton = Me.cmdPrint
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(661, 507)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.tabRates)
		Me.Controls.Add(Me._lblC1_26)
		Me.Controls.Add(Me._lblC1_25)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Tax, NIC, SSP, SMP, and Student Loans"
		Me.tabRates.ResumeLayout(False)
		Me._tabRates_TabPage0.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me._tabRates_TabPage1.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me._tabRates_TabPage2.ResumeLayout(False)
		Me._tabRates_TabPage3.ResumeLayout(False)
		Me.fraStdNI2016Onwards.ResumeLayout(False)
		Me.fraStdNI2015Onwards.ResumeLayout(False)
		Me._tabRates_TabPage4.ResumeLayout(False)
		Me.fraCOSRS2015Onwards.ResumeLayout(False)
		Me._tabRates_TabPage5.ResumeLayout(False)
		Me._tabRates_TabPage6.ResumeLayout(False)
		Me._tabRates_TabPage7.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me._tabRates_TabPage8.ResumeLayout(False)
		Me._tabRates_TabPage9.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.tabWorkplacePensions.ResumeLayout(False)
		Me.grpWorkPensions.ResumeLayout(False)
		Me.grpWorkPensions.PerformLayout()
		CType(Me.lblA1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblA2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblABC1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblABC2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblB1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblC1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblETaxCode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblGpointer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblJ1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblMaxrate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNIBandA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNIBandM, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNIBandW, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNMW1Oct, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNMW30Sept, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRebLimit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSCRate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSTxRate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblTxBand, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblTxRate, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
