Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.Frame4.Controls.Add(_lblGpointer_0)
        Me.Frame4.Controls.Add(_lblFormLabel_10)
        Me.Frame4.Controls.Add(_lblMaxrate_0)
        Me.Frame4.Controls.Add(_lblFormLabel_11)
        Me.Frame4.Controls.Add(_lblFormLabel_19)
        Me.Frame4.Controls.Add(_lblFormLabel_13)
        Me.Frame4.Controls.Add(_lblFormLabel_14)
        Me.Frame4.Controls.Add(_lblFormLabel_15)
        Me.Frame4.Controls.Add(_lblFormLabel_16)
        Me.Frame4.Controls.Add(_lblFormLabel_17)
        Me.Frame4.Controls.Add(_lblFormLabel_30)
        Me.Frame4.Controls.Add(_lblFormLabel_29)
        Me.Frame4.Controls.Add(_lblFormLabel_28)
        Me.Frame4.Controls.Add(_lblFormLabel_27)
        Me.Frame4.Controls.Add(_lblFormLabel_26)
        Me.Frame4.Controls.Add(_lblFormLabel_25)
        Me.Frame4.Controls.Add(_lblSTxRate_4)
        Me.Frame4.Controls.Add(_lblFormLabel_24)
        Me.Frame4.Controls.Add(_lblSTxRate_3)
        Me.Frame4.Controls.Add(_lblFormLabel_23)
        Me.Frame4.Controls.Add(_lblSTxRate_2)
        Me.Frame4.Controls.Add(_lblFormLabel_22)
        Me.Frame4.Controls.Add(_lblSTxRate_1)
        Me.Frame4.Controls.Add(_lblFormLabel_21)
        Me.Frame4.Controls.Add(_lblSTxRate_0)
        Me.Frame4.Controls.Add(_lblFormLabel_20)
        Me.Frame4.Controls.Add(_lblFormLabel_31)
        Me.Frame4.Controls.Add(_lblETaxCode_0)
        Me.Frame4.Controls.Add(_lblFormLabel_18)
        Me.Frame4.Controls.Add(_lblFormLabel_9)
        Me.Frame4.Controls.Add(_lblSCRate_0)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 40)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(409, 300)
        Me.Frame4.TabIndex = 312
        Me.Frame4.TabStop = False
        Me._lblFormLabel_139.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_139.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_139.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_139.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_139, CType(139, Short))
        Me._lblFormLabel_139.Location = New System.Drawing.Point(240, 200)
        Me._lblFormLabel_139.Name = "_lblFormLabel_139"
        Me._lblFormLabel_139.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_139.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_139.TabIndex = 366
        Me._lblFormLabel_139.Text = "%"
        Me._lblFormLabel_138.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_138.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_138.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_138.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_138, CType(138, Short))
        Me._lblFormLabel_138.Location = New System.Drawing.Point(32, 200)
        Me._lblFormLabel_138.Name = "_lblFormLabel_138"
        Me._lblFormLabel_138.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_138.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_138.TabIndex = 365
        Me._lblFormLabel_138.Text = "Sub-contractor Higher Rate"
        Me._lblFormLabel_138.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSCRate_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblSCRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSCRate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSCRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSCRate_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSCRate.SetIndex(Me._lblSCRate_3, CType(3, Short))
        Me._lblSCRate_3.Location = New System.Drawing.Point(192, 200)
        Me._lblSCRate_3.Name = "_lblSCRate_3"
        Me._lblSCRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSCRate_3.Size = New System.Drawing.Size(41, 17)
        Me._lblSCRate_3.TabIndex = 364
        Me._lblSCRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(64, 272)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_12.TabIndex = 363
        Me._lblFormLabel_12.Text = "Tax Rebate Limit"
        Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblRebLimit_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblRebLimit_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblRebLimit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRebLimit_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRebLimit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRebLimit.SetIndex(Me._lblRebLimit_0, CType(0, Short))
        Me._lblRebLimit_0.Location = New System.Drawing.Point(192, 272)
        Me._lblRebLimit_0.Name = "_lblRebLimit_0"
        Me._lblRebLimit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRebLimit_0.Size = New System.Drawing.Size(41, 17)
        Me._lblRebLimit_0.TabIndex = 362
        Me._lblRebLimit_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxBand_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxBand_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxBand_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxBand_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxBand_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(Me._lblTxBand_0, CType(0, Short))
        Me._lblTxBand_0.Location = New System.Drawing.Point(64, 16)
        Me._lblTxBand_0.Name = "_lblTxBand_0"
        Me._lblTxBand_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_0.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_0.TabIndex = 361
        Me._lblTxBand_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_0.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(16, 16)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_0.TabIndex = 360
        Me._lblFormLabel_0.Text = "Band 1"
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxRate_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxRate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxRate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(Me._lblTxRate_0, CType(0, Short))
        Me._lblTxRate_0.Location = New System.Drawing.Point(192, 16)
        Me._lblTxRate_0.Name = "_lblTxRate_0"
        Me._lblTxRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_0.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_0.TabIndex = 359
        Me._lblTxRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(144, 16)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_4.TabIndex = 358
        Me._lblFormLabel_4.Text = "Rate 1"
        Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxBand_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxBand_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxBand_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxBand_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxBand_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(Me._lblTxBand_1, CType(1, Short))
        Me._lblTxBand_1.Location = New System.Drawing.Point(64, 48)
        Me._lblTxBand_1.Name = "_lblTxBand_1"
        Me._lblTxBand_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_1.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_1.TabIndex = 357
        Me._lblTxBand_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(16, 48)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_1.TabIndex = 356
        Me._lblFormLabel_1.Text = "Band 2"
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxRate_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxRate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxRate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxRate_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxRate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(Me._lblTxRate_1, CType(1, Short))
        Me._lblTxRate_1.Location = New System.Drawing.Point(192, 48)
        Me._lblTxRate_1.Name = "_lblTxRate_1"
        Me._lblTxRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_1.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_1.TabIndex = 355
        Me._lblTxRate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(144, 48)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_5.TabIndex = 354
        Me._lblFormLabel_5.Text = "Rate 2"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxBand_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxBand_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxBand_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxBand_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxBand_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(Me._lblTxBand_2, CType(2, Short))
        Me._lblTxBand_2.Location = New System.Drawing.Point(64, 80)
        Me._lblTxBand_2.Name = "_lblTxBand_2"
        Me._lblTxBand_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_2.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_2.TabIndex = 353
        Me._lblTxBand_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(16, 80)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_2.TabIndex = 352
        Me._lblFormLabel_2.Text = "Band 3"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxRate_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxRate_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxRate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxRate_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxRate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(Me._lblTxRate_2, CType(2, Short))
        Me._lblTxRate_2.Location = New System.Drawing.Point(192, 80)
        Me._lblTxRate_2.Name = "_lblTxRate_2"
        Me._lblTxRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_2.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_2.TabIndex = 351
        Me._lblTxRate_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(144, 80)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_6.TabIndex = 350
        Me._lblFormLabel_6.Text = "Rate 3 "
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxBand_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxBand_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxBand_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxBand_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxBand_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(Me._lblTxBand_3, CType(3, Short))
        Me._lblTxBand_3.Location = New System.Drawing.Point(64, 112)
        Me._lblTxBand_3.Name = "_lblTxBand_3"
        Me._lblTxBand_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_3.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_3.TabIndex = 349
        Me._lblTxBand_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(16, 112)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_3.TabIndex = 348
        Me._lblFormLabel_3.Text = "Band 4"
        Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxRate_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxRate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxRate_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(Me._lblTxRate_3, CType(3, Short))
        Me._lblTxRate_3.Location = New System.Drawing.Point(192, 112)
        Me._lblTxRate_3.Name = "_lblTxRate_3"
        Me._lblTxRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_3.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_3.TabIndex = 347
        Me._lblTxRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(144, 112)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_7.TabIndex = 346
        Me._lblFormLabel_7.Text = "Rate 4 "
        Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblTxRate_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblTxRate_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTxRate_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTxRate_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTxRate_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(Me._lblTxRate_4, CType(4, Short))
        Me._lblTxRate_4.Location = New System.Drawing.Point(192, 144)
        Me._lblTxRate_4.Name = "_lblTxRate_4"
        Me._lblTxRate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_4.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_4.TabIndex = 345
        Me._lblTxRate_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(144, 144)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_8.TabIndex = 344
        Me._lblFormLabel_8.Text = "Rate 5 "
        Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblGpointer_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblGpointer_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGpointer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGpointer_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGpointer_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGpointer.SetIndex(Me._lblGpointer_0, CType(0, Short))
        Me._lblGpointer_0.Location = New System.Drawing.Point(192, 224)
        Me._lblGpointer_0.Name = "_lblGpointer_0"
        Me._lblGpointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGpointer_0.Size = New System.Drawing.Size(41, 17)
        Me._lblGpointer_0.TabIndex = 343
        Me._lblGpointer_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(32, 224)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_10.TabIndex = 342
        Me._lblFormLabel_10.Text = "Basic Rate Pointer"
        Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblMaxrate_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblMaxrate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblMaxrate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaxrate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaxrate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxrate.SetIndex(Me._lblMaxrate_0, CType(0, Short))
        Me._lblMaxrate_0.Location = New System.Drawing.Point(192, 248)
        Me._lblMaxrate_0.Name = "_lblMaxrate_0"
        Me._lblMaxrate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaxrate_0.Size = New System.Drawing.Size(41, 17)
        Me._lblMaxrate_0.TabIndex = 341
        Me._lblMaxrate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(24, 248)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(161, 17)
        Me._lblFormLabel_11.TabIndex = 340
        Me._lblFormLabel_11.Text = "Overriding Regulatory Limit"
        Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
        Me._lblFormLabel_19.Location = New System.Drawing.Point(240, 248)
        Me._lblFormLabel_19.Name = "_lblFormLabel_19"
        Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_19.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_19.TabIndex = 339
        Me._lblFormLabel_19.Text = "%"
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(240, 16)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_13.TabIndex = 338
        Me._lblFormLabel_13.Text = "%"
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(240, 48)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_14.TabIndex = 337
        Me._lblFormLabel_14.Text = "%"
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(240, 80)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_15.TabIndex = 336
        Me._lblFormLabel_15.Text = "%"
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
        Me._lblFormLabel_16.Location = New System.Drawing.Point(240, 112)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_16.TabIndex = 335
        Me._lblFormLabel_16.Text = "%"
        Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
        Me._lblFormLabel_17.Location = New System.Drawing.Point(240, 144)
        Me._lblFormLabel_17.Name = "_lblFormLabel_17"
        Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_17.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_17.TabIndex = 334
        Me._lblFormLabel_17.Text = "%"
        Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_30, CType(30, Short))
        Me._lblFormLabel_30.Location = New System.Drawing.Point(376, 176)
        Me._lblFormLabel_30.Name = "_lblFormLabel_30"
        Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_30.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_30.TabIndex = 333
        Me._lblFormLabel_30.Text = "%"
        Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
        Me._lblFormLabel_29.Location = New System.Drawing.Point(376, 144)
        Me._lblFormLabel_29.Name = "_lblFormLabel_29"
        Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_29.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_29.TabIndex = 332
        Me._lblFormLabel_29.Text = "%"
        Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_28, CType(28, Short))
        Me._lblFormLabel_28.Location = New System.Drawing.Point(376, 112)
        Me._lblFormLabel_28.Name = "_lblFormLabel_28"
        Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_28.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_28.TabIndex = 331
        Me._lblFormLabel_28.Text = "%"
        Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_27, CType(27, Short))
        Me._lblFormLabel_27.Location = New System.Drawing.Point(376, 80)
        Me._lblFormLabel_27.Name = "_lblFormLabel_27"
        Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_27.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_27.TabIndex = 330
        Me._lblFormLabel_27.Text = "%"
        Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_26, CType(26, Short))
        Me._lblFormLabel_26.Location = New System.Drawing.Point(376, 48)
        Me._lblFormLabel_26.Name = "_lblFormLabel_26"
        Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_26.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_26.TabIndex = 329
        Me._lblFormLabel_26.Text = "%"
        Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_25, CType(25, Short))
        Me._lblFormLabel_25.Location = New System.Drawing.Point(280, 176)
        Me._lblFormLabel_25.Name = "_lblFormLabel_25"
        Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_25.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_25.TabIndex = 328
        Me._lblFormLabel_25.Text = "Rate 5 "
        Me._lblFormLabel_25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSTxRate_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblSTxRate_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTxRate_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSTxRate_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSTxRate_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(Me._lblSTxRate_4, CType(4, Short))
        Me._lblSTxRate_4.Location = New System.Drawing.Point(328, 176)
        Me._lblSTxRate_4.Name = "_lblSTxRate_4"
        Me._lblSTxRate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_4.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_4.TabIndex = 327
        Me._lblSTxRate_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
        Me._lblFormLabel_24.Location = New System.Drawing.Point(280, 144)
        Me._lblFormLabel_24.Name = "_lblFormLabel_24"
        Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_24.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_24.TabIndex = 326
        Me._lblFormLabel_24.Text = "Rate 4 "
        Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSTxRate_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblSTxRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTxRate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSTxRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSTxRate_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(Me._lblSTxRate_3, CType(3, Short))
        Me._lblSTxRate_3.Location = New System.Drawing.Point(328, 144)
        Me._lblSTxRate_3.Name = "_lblSTxRate_3"
        Me._lblSTxRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_3.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_3.TabIndex = 325
        Me._lblSTxRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
        Me._lblFormLabel_23.Location = New System.Drawing.Point(280, 112)
        Me._lblFormLabel_23.Name = "_lblFormLabel_23"
        Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_23.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_23.TabIndex = 324
        Me._lblFormLabel_23.Text = "Rate 3 "
        Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSTxRate_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblSTxRate_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTxRate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSTxRate_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSTxRate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(Me._lblSTxRate_2, CType(2, Short))
        Me._lblSTxRate_2.Location = New System.Drawing.Point(328, 112)
        Me._lblSTxRate_2.Name = "_lblSTxRate_2"
        Me._lblSTxRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_2.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_2.TabIndex = 323
        Me._lblSTxRate_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
        Me._lblFormLabel_22.Location = New System.Drawing.Point(280, 80)
        Me._lblFormLabel_22.Name = "_lblFormLabel_22"
        Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_22.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_22.TabIndex = 322
        Me._lblFormLabel_22.Text = "Rate 2"
        Me._lblFormLabel_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSTxRate_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblSTxRate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTxRate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSTxRate_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSTxRate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(Me._lblSTxRate_1, CType(1, Short))
        Me._lblSTxRate_1.Location = New System.Drawing.Point(328, 80)
        Me._lblSTxRate_1.Name = "_lblSTxRate_1"
        Me._lblSTxRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_1.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_1.TabIndex = 321
        Me._lblSTxRate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_21, CType(21, Short))
        Me._lblFormLabel_21.Location = New System.Drawing.Point(280, 48)
        Me._lblFormLabel_21.Name = "_lblFormLabel_21"
        Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_21.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_21.TabIndex = 320
        Me._lblFormLabel_21.Text = "Rate 1"
        Me._lblFormLabel_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSTxRate_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblSTxRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTxRate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSTxRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSTxRate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(Me._lblSTxRate_0, CType(0, Short))
        Me._lblSTxRate_0.Location = New System.Drawing.Point(328, 48)
        Me._lblSTxRate_0.Name = "_lblSTxRate_0"
        Me._lblSTxRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_0.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_0.TabIndex = 319
        Me._lblSTxRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
        Me._lblFormLabel_20.Location = New System.Drawing.Point(280, 16)
        Me._lblFormLabel_20.Name = "_lblFormLabel_20"
        Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_20.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_20.TabIndex = 318
        Me._lblFormLabel_20.Text = "Scottish Tax Rates"
        Me._lblFormLabel_31.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
        Me._lblFormLabel_31.Location = New System.Drawing.Point(304, 216)
        Me._lblFormLabel_31.Name = "_lblFormLabel_31"
        Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_31.Size = New System.Drawing.Size(81, 33)
        Me._lblFormLabel_31.TabIndex = 317
        Me._lblFormLabel_31.Text = "Emergency Tax Code"
        Me._lblFormLabel_31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblETaxCode_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblETaxCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblETaxCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblETaxCode_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblETaxCode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblETaxCode.SetIndex(Me._lblETaxCode_0, CType(0, Short))
        Me._lblETaxCode_0.Location = New System.Drawing.Point(325, 249)
        Me._lblETaxCode_0.Name = "_lblETaxCode_0"
        Me._lblETaxCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblETaxCode_0.Size = New System.Drawing.Size(41, 17)
        Me._lblETaxCode_0.TabIndex = 316
        Me._lblETaxCode_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
        Me._lblFormLabel_18.Location = New System.Drawing.Point(240, 176)
        Me._lblFormLabel_18.Name = "_lblFormLabel_18"
        Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_18.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_18.TabIndex = 315
        Me._lblFormLabel_18.Text = "%"
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(32, 176)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_9.TabIndex = 314
        Me._lblFormLabel_9.Text = "Sub-contractor Net Rate"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSCRate_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblSCRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSCRate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSCRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSCRate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSCRate.SetIndex(Me._lblSCRate_0, CType(0, Short))
        Me._lblSCRate_0.Location = New System.Drawing.Point(192, 176)
        Me._lblSCRate_0.Name = "_lblSCRate_0"
        Me._lblSCRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSCRate_0.Size = New System.Drawing.Size(41, 17)
        Me._lblSCRate_0.TabIndex = 313
        Me._lblSCRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._tabRates_TabPage1.Controls.Add(Frame3)
        Me._tabRates_TabPage1.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage1.Name = "_tabRates_TabPage1"
        Me._tabRates_TabPage1.Size = New System.Drawing.Size(542, 395)
        Me._tabRates_TabPage1.TabIndex = 1
        Me._tabRates_TabPage1.Text = "Tax Rates"
        Me._tabRates_TabPage1.UseVisualStyleBackColor = True
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(_lblFormLabel_137)
        Me.Frame3.Controls.Add(_lblFormLabel_136)
        Me.Frame3.Controls.Add(_lblSCRate_2)
        Me.Frame3.Controls.Add(_lblFormLabel_32)
        Me.Frame3.Controls.Add(_lblRebLimit_1)
        Me.Frame3.Controls.Add(_lblTxBand_4)
        Me.Frame3.Controls.Add(_lblFormLabel_33)
        Me.Frame3.Controls.Add(_lblTxRate_5)
        Me.Frame3.Controls.Add(_lblFormLabel_34)
        Me.Frame3.Controls.Add(_lblTxBand_5)
        Me.Frame3.Controls.Add(_lblFormLabel_35)
        Me.Frame3.Controls.Add(_lblTxRate_6)
        Me.Frame3.Controls.Add(_lblFormLabel_36)
        Me.Frame3.Controls.Add(_lblTxBand_6)
        Me.Frame3.Controls.Add(_lblFormLabel_37)
    End Sub
#End Region
End Class
