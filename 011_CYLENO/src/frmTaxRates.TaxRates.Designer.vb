Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.Frame3.Controls.Add(_lblTxRate_7)
        Me.Frame3.Controls.Add(_lblFormLabel_38)
        Me.Frame3.Controls.Add(_lblTxBand_7)
        Me.Frame3.Controls.Add(_lblFormLabel_39)
        Me.Frame3.Controls.Add(_lblTxRate_8)
        Me.Frame3.Controls.Add(_lblFormLabel_40)
        Me.Frame3.Controls.Add(_lblTxRate_9)
        Me.Frame3.Controls.Add(_lblFormLabel_41)
        Me.Frame3.Controls.Add(_lblGpointer_1)
        Me.Frame3.Controls.Add(_lblFormLabel_42)
        Me.Frame3.Controls.Add(_lblMaxrate_1)
        Me.Frame3.Controls.Add(_lblFormLabel_43)
        Me.Frame3.Controls.Add(_lblFormLabel_44)
        Me.Frame3.Controls.Add(_lblFormLabel_45)
        Me.Frame3.Controls.Add(_lblFormLabel_46)
        Me.Frame3.Controls.Add(_lblFormLabel_47)
        Me.Frame3.Controls.Add(_lblFormLabel_48)
        Me.Frame3.Controls.Add(_lblFormLabel_49)
        Me.Frame3.Controls.Add(_lblFormLabel_50)
        Me.Frame3.Controls.Add(_lblFormLabel_51)
        Me.Frame3.Controls.Add(_lblFormLabel_52)
        Me.Frame3.Controls.Add(_lblFormLabel_53)
        Me.Frame3.Controls.Add(_lblFormLabel_54)
        Me.Frame3.Controls.Add(_lblFormLabel_55)
        Me.Frame3.Controls.Add(_lblSTxRate_9)
        Me.Frame3.Controls.Add(_lblFormLabel_56)
        Me.Frame3.Controls.Add(_lblSTxRate_8)
        Me.Frame3.Controls.Add(_lblFormLabel_57)
        Me.Frame3.Controls.Add(_lblSTxRate_7)
        Me.Frame3.Controls.Add(_lblFormLabel_58)
        Me.Frame3.Controls.Add(_lblSTxRate_6)
        Me.Frame3.Controls.Add(_lblFormLabel_59)
        Me.Frame3.Controls.Add(_lblSTxRate_5)
        Me.Frame3.Controls.Add(_lblFormLabel_60)
        Me.Frame3.Controls.Add(_lblFormLabel_61)
        Me.Frame3.Controls.Add(_lblETaxCode_1)
        Me.Frame3.Controls.Add(_lblFormLabel_62)
        Me.Frame3.Controls.Add(_lblFormLabel_63)
        Me.Frame3.Controls.Add(_lblSCRate_1)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 40)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(409, 300)
        Me.Frame3.TabIndex = 257
        Me.Frame3.TabStop = False
        _lblFormLabel_137.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_137.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_137.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_137.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_137, CType(137, Short))
        Me._lblFormLabel_137.Location = New System.Drawing.Point(240, 200)
        Me._lblFormLabel_137.Name = "_lblFormLabel_137"
        Me._lblFormLabel_137.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_137.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_137.TabIndex = 311
        Me._lblFormLabel_137.Text = "%"
        _lblFormLabel_136.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_136.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_136.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_136.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_136, CType(136, Short))
        Me._lblFormLabel_136.Location = New System.Drawing.Point(32, 200)
        Me._lblFormLabel_136.Name = "_lblFormLabel_136"
        Me._lblFormLabel_136.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_136.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_136.TabIndex = 310
        Me._lblFormLabel_136.Text = "Sub-contractor Higher Rate"
        Me._lblFormLabel_136.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSCRate_2.BackColor = System.Drawing.SystemColors.Info
        _lblSCRate_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSCRate_2.Cursor = System.Windows.Forms.Cursors.Default
        _lblSCRate_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSCRate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSCRate.SetIndex(_lblSCRate_2, CType(2, Short))
        Me._lblSCRate_2.Location = New System.Drawing.Point(192, 200)
        Me._lblSCRate_2.Name = "_lblSCRate_2"
        Me._lblSCRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSCRate_2.Size = New System.Drawing.Size(41, 17)
        Me._lblSCRate_2.TabIndex = 309
        Me._lblSCRate_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_32.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_32.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_32, CType(32, Short))
        Me._lblFormLabel_32.Location = New System.Drawing.Point(64, 272)
        Me._lblFormLabel_32.Name = "_lblFormLabel_32"
        Me._lblFormLabel_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_32.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_32.TabIndex = 308
        Me._lblFormLabel_32.Text = "Tax Rebate Limit"
        Me._lblFormLabel_32.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblRebLimit_1.BackColor = System.Drawing.SystemColors.Info
        _lblRebLimit_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblRebLimit_1.Cursor = System.Windows.Forms.Cursors.Default
        _lblRebLimit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblRebLimit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRebLimit.SetIndex(_lblRebLimit_1, CType(1, Short))
        Me._lblRebLimit_1.Location = New System.Drawing.Point(192, 272)
        Me._lblRebLimit_1.Name = "_lblRebLimit_1"
        Me._lblRebLimit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRebLimit_1.Size = New System.Drawing.Size(41, 17)
        Me._lblRebLimit_1.TabIndex = 307
        Me._lblRebLimit_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxBand_4.BackColor = System.Drawing.SystemColors.Info
        _lblTxBand_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxBand_4.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxBand_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxBand_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(_lblTxBand_4, CType(4, Short))
        Me._lblTxBand_4.Location = New System.Drawing.Point(64, 16)
        Me._lblTxBand_4.Name = "_lblTxBand_4"
        Me._lblTxBand_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_4.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_4.TabIndex = 306
        Me._lblTxBand_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_33.BackColor = System.Drawing.Color.Transparent
        _lblFormLabel_33.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_33, CType(33, Short))
        Me._lblFormLabel_33.Location = New System.Drawing.Point(16, 16)
        Me._lblFormLabel_33.Name = "_lblFormLabel_33"
        Me._lblFormLabel_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_33.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_33.TabIndex = 305
        Me._lblFormLabel_33.Text = "Band 1"
        Me._lblFormLabel_33.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxRate_5.BackColor = System.Drawing.SystemColors.Info
        _lblTxRate_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxRate_5.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxRate_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxRate_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(_lblTxRate_5, CType(5, Short))
        Me._lblTxRate_5.Location = New System.Drawing.Point(192, 16)
        Me._lblTxRate_5.Name = "_lblTxRate_5"
        Me._lblTxRate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_5.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_5.TabIndex = 304
        Me._lblTxRate_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_34.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_34.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_34, CType(34, Short))
        Me._lblFormLabel_34.Location = New System.Drawing.Point(144, 16)
        Me._lblFormLabel_34.Name = "_lblFormLabel_34"
        Me._lblFormLabel_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_34.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_34.TabIndex = 303
        Me._lblFormLabel_34.Text = "Rate 1"
        Me._lblFormLabel_34.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxBand_5.BackColor = System.Drawing.SystemColors.Info
        _lblTxBand_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxBand_5.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxBand_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxBand_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(_lblTxBand_5, CType(5, Short))
        Me._lblTxBand_5.Location = New System.Drawing.Point(64, 48)
        Me._lblTxBand_5.Name = "_lblTxBand_5"
        Me._lblTxBand_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_5.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_5.TabIndex = 302
        Me._lblTxBand_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_35.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_35.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_35, CType(35, Short))
        Me._lblFormLabel_35.Location = New System.Drawing.Point(16, 48)
        Me._lblFormLabel_35.Name = "_lblFormLabel_35"
        Me._lblFormLabel_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_35.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_35.TabIndex = 301
        Me._lblFormLabel_35.Text = "Band 2"
        Me._lblFormLabel_35.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxRate_6.BackColor = System.Drawing.SystemColors.Info
        _lblTxRate_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxRate_6.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxRate_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxRate_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(_lblTxRate_6, CType(6, Short))
        Me._lblTxRate_6.Location = New System.Drawing.Point(192, 48)
        Me._lblTxRate_6.Name = "_lblTxRate_6"
        Me._lblTxRate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_6.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_6.TabIndex = 300
        Me._lblTxRate_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_36.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_36.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_36, CType(36, Short))
        Me._lblFormLabel_36.Location = New System.Drawing.Point(144, 48)
        Me._lblFormLabel_36.Name = "_lblFormLabel_36"
        Me._lblFormLabel_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_36.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_36.TabIndex = 299
        Me._lblFormLabel_36.Text = "Rate 2"
        Me._lblFormLabel_36.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxBand_6.BackColor = System.Drawing.SystemColors.Info
        _lblTxBand_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxBand_6.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxBand_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxBand_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(_lblTxBand_6, CType(6, Short))
        Me._lblTxBand_6.Location = New System.Drawing.Point(64, 80)
        Me._lblTxBand_6.Name = "_lblTxBand_6"
        Me._lblTxBand_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_6.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_6.TabIndex = 298
        Me._lblTxBand_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_37.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_37.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_37, CType(37, Short))
        Me._lblFormLabel_37.Location = New System.Drawing.Point(16, 80)
        Me._lblFormLabel_37.Name = "_lblFormLabel_37"
        Me._lblFormLabel_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_37.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_37.TabIndex = 297
        Me._lblFormLabel_37.Text = "Band 3"
        Me._lblFormLabel_37.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxRate_7.BackColor = System.Drawing.SystemColors.Info
        _lblTxRate_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxRate_7.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxRate_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxRate_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(_lblTxRate_7, CType(7, Short))
        Me._lblTxRate_7.Location = New System.Drawing.Point(192, 80)
        Me._lblTxRate_7.Name = "_lblTxRate_7"
        Me._lblTxRate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_7.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_7.TabIndex = 296
        Me._lblTxRate_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_38.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_38.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_38, CType(38, Short))
        Me._lblFormLabel_38.Location = New System.Drawing.Point(144, 80)
        Me._lblFormLabel_38.Name = "_lblFormLabel_38"
        Me._lblFormLabel_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_38.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_38.TabIndex = 295
        Me._lblFormLabel_38.Text = "Rate 3 "
        Me._lblFormLabel_38.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxBand_7.BackColor = System.Drawing.SystemColors.Info
        _lblTxBand_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxBand_7.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxBand_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxBand_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxBand.SetIndex(_lblTxBand_7, CType(7, Short))
        Me._lblTxBand_7.Location = New System.Drawing.Point(64, 112)
        Me._lblTxBand_7.Name = "_lblTxBand_7"
        Me._lblTxBand_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxBand_7.Size = New System.Drawing.Size(57, 17)
        Me._lblTxBand_7.TabIndex = 294
        Me._lblTxBand_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_39.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_39.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_39, CType(39, Short))
        Me._lblFormLabel_39.Location = New System.Drawing.Point(16, 112)
        Me._lblFormLabel_39.Name = "_lblFormLabel_39"
        Me._lblFormLabel_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_39.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_39.TabIndex = 293
        Me._lblFormLabel_39.Text = "Band 4"
        Me._lblFormLabel_39.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxRate_8.BackColor = System.Drawing.SystemColors.Info
        _lblTxRate_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxRate_8.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxRate_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxRate_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(_lblTxRate_8, CType(8, Short))
        Me._lblTxRate_8.Location = New System.Drawing.Point(192, 112)
        Me._lblTxRate_8.Name = "_lblTxRate_8"
        Me._lblTxRate_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_8.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_8.TabIndex = 292
        Me._lblTxRate_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_40.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_40.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_40.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_40, CType(40, Short))
        Me._lblFormLabel_40.Location = New System.Drawing.Point(144, 112)
        Me._lblFormLabel_40.Name = "_lblFormLabel_40"
        Me._lblFormLabel_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_40.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_40.TabIndex = 291
        Me._lblFormLabel_40.Text = "Rate 4 "
        Me._lblFormLabel_40.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblTxRate_9.BackColor = System.Drawing.SystemColors.Info
        _lblTxRate_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblTxRate_9.Cursor = System.Windows.Forms.Cursors.Default
        _lblTxRate_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTxRate_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxRate.SetIndex(_lblTxRate_9, CType(9, Short))
        Me._lblTxRate_9.Location = New System.Drawing.Point(192, 144)
        Me._lblTxRate_9.Name = "_lblTxRate_9"
        Me._lblTxRate_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTxRate_9.Size = New System.Drawing.Size(41, 17)
        Me._lblTxRate_9.TabIndex = 290
        Me._lblTxRate_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_41.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_41.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_41.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_41, CType(41, Short))
        Me._lblFormLabel_41.Location = New System.Drawing.Point(144, 144)
        Me._lblFormLabel_41.Name = "_lblFormLabel_41"
        Me._lblFormLabel_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_41.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_41.TabIndex = 289
        Me._lblFormLabel_41.Text = "Rate 5 "
        Me._lblFormLabel_41.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblGpointer_1.BackColor = System.Drawing.SystemColors.Info
        _lblGpointer_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblGpointer_1.Cursor = System.Windows.Forms.Cursors.Default
        _lblGpointer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblGpointer_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGpointer.SetIndex(_lblGpointer_1, CType(1, Short))
        Me._lblGpointer_1.Location = New System.Drawing.Point(192, 224)
        Me._lblGpointer_1.Name = "_lblGpointer_1"
        Me._lblGpointer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGpointer_1.Size = New System.Drawing.Size(41, 17)
        Me._lblGpointer_1.TabIndex = 288
        Me._lblGpointer_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_42.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_42.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_42.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_42, CType(42, Short))
        Me._lblFormLabel_42.Location = New System.Drawing.Point(32, 224)
        Me._lblFormLabel_42.Name = "_lblFormLabel_42"
        Me._lblFormLabel_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_42.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_42.TabIndex = 287
        Me._lblFormLabel_42.Text = "Basic Rate Pointer"
        Me._lblFormLabel_42.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblMaxrate_1.BackColor = System.Drawing.SystemColors.Info
        _lblMaxrate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblMaxrate_1.Cursor = System.Windows.Forms.Cursors.Default
        _lblMaxrate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblMaxrate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxrate.SetIndex(_lblMaxrate_1, CType(1, Short))
        Me._lblMaxrate_1.Location = New System.Drawing.Point(192, 248)
        Me._lblMaxrate_1.Name = "_lblMaxrate_1"
        Me._lblMaxrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaxrate_1.Size = New System.Drawing.Size(41, 17)
        Me._lblMaxrate_1.TabIndex = 286
        Me._lblMaxrate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_43.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_43.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_43.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_43, CType(43, Short))
        Me._lblFormLabel_43.Location = New System.Drawing.Point(24, 248)
        Me._lblFormLabel_43.Name = "_lblFormLabel_43"
        Me._lblFormLabel_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_43.Size = New System.Drawing.Size(161, 17)
        Me._lblFormLabel_43.TabIndex = 285
        Me._lblFormLabel_43.Text = "Overriding Regulatory Limit"
        Me._lblFormLabel_43.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_44.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_44.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_44, CType(44, Short))
        Me._lblFormLabel_44.Location = New System.Drawing.Point(240, 248)
        Me._lblFormLabel_44.Name = "_lblFormLabel_44"
        Me._lblFormLabel_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_44.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_44.TabIndex = 284
        Me._lblFormLabel_44.Text = "%"
        _lblFormLabel_45.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_45.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_45, CType(45, Short))
        Me._lblFormLabel_45.Location = New System.Drawing.Point(240, 16)
        Me._lblFormLabel_45.Name = "_lblFormLabel_45"
        Me._lblFormLabel_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_45.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_45.TabIndex = 283
        Me._lblFormLabel_45.Text = "%"
        _lblFormLabel_46.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_46.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_46, CType(46, Short))
        Me._lblFormLabel_46.Location = New System.Drawing.Point(240, 48)
        Me._lblFormLabel_46.Name = "_lblFormLabel_46"
        Me._lblFormLabel_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_46.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_46.TabIndex = 282
        Me._lblFormLabel_46.Text = "%"
        _lblFormLabel_47.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_47.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_47.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_47, CType(47, Short))
        Me._lblFormLabel_47.Location = New System.Drawing.Point(240, 80)
        Me._lblFormLabel_47.Name = "_lblFormLabel_47"
        Me._lblFormLabel_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_47.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_47.TabIndex = 281
        Me._lblFormLabel_47.Text = "%"
        _lblFormLabel_48.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_48.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_48.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_48, CType(48, Short))
        Me._lblFormLabel_48.Location = New System.Drawing.Point(240, 112)
        Me._lblFormLabel_48.Name = "_lblFormLabel_48"
        Me._lblFormLabel_48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_48.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_48.TabIndex = 280
        Me._lblFormLabel_48.Text = "%"
        _lblFormLabel_49.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_49.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_49, CType(49, Short))
        Me._lblFormLabel_49.Location = New System.Drawing.Point(240, 144)
        Me._lblFormLabel_49.Name = "_lblFormLabel_49"
        Me._lblFormLabel_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_49.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_49.TabIndex = 279
        Me._lblFormLabel_49.Text = "%"
        _lblFormLabel_50.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_50.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_50, CType(50, Short))
        Me._lblFormLabel_50.Location = New System.Drawing.Point(376, 176)
        Me._lblFormLabel_50.Name = "_lblFormLabel_50"
        Me._lblFormLabel_50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_50.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_50.TabIndex = 278
        Me._lblFormLabel_50.Text = "%"
        _lblFormLabel_51.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_51.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_51.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_51, CType(51, Short))
        Me._lblFormLabel_51.Location = New System.Drawing.Point(376, 144)
        Me._lblFormLabel_51.Name = "_lblFormLabel_51"
        Me._lblFormLabel_51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_51.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_51.TabIndex = 277
        Me._lblFormLabel_51.Text = "%"
        _lblFormLabel_52.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_52.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_52.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_52, CType(52, Short))
        Me._lblFormLabel_52.Location = New System.Drawing.Point(376, 112)
        Me._lblFormLabel_52.Name = "_lblFormLabel_52"
        Me._lblFormLabel_52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_52.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_52.TabIndex = 276
        Me._lblFormLabel_52.Text = "%"
        _lblFormLabel_53.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_53.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_53, CType(53, Short))
        Me._lblFormLabel_53.Location = New System.Drawing.Point(376, 80)
        Me._lblFormLabel_53.Name = "_lblFormLabel_53"
        Me._lblFormLabel_53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_53.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_53.TabIndex = 275
        Me._lblFormLabel_53.Text = "%"
        _lblFormLabel_54.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_54.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_54.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_54, CType(54, Short))
        Me._lblFormLabel_54.Location = New System.Drawing.Point(376, 48)
        Me._lblFormLabel_54.Name = "_lblFormLabel_54"
        Me._lblFormLabel_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_54.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_54.TabIndex = 274
        Me._lblFormLabel_54.Text = "%"
        _lblFormLabel_55.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_55.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_55.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_55, CType(55, Short))
        Me._lblFormLabel_55.Location = New System.Drawing.Point(280, 176)
        Me._lblFormLabel_55.Name = "_lblFormLabel_55"
        Me._lblFormLabel_55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_55.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_55.TabIndex = 273
        Me._lblFormLabel_55.Text = "Rate 5 "
        Me._lblFormLabel_55.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSTxRate_9.BackColor = System.Drawing.SystemColors.Info
        _lblSTxRate_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSTxRate_9.Cursor = System.Windows.Forms.Cursors.Default
        _lblSTxRate_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSTxRate_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(_lblSTxRate_9, CType(9, Short))
        Me._lblSTxRate_9.Location = New System.Drawing.Point(328, 176)
        Me._lblSTxRate_9.Name = "_lblSTxRate_9"
        Me._lblSTxRate_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_9.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_9.TabIndex = 272
        Me._lblSTxRate_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_56.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_56.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_56.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_56, CType(56, Short))
        Me._lblFormLabel_56.Location = New System.Drawing.Point(280, 144)
        Me._lblFormLabel_56.Name = "_lblFormLabel_56"
        Me._lblFormLabel_56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_56.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_56.TabIndex = 271
        Me._lblFormLabel_56.Text = "Rate 4 "
        Me._lblFormLabel_56.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSTxRate_8.BackColor = System.Drawing.SystemColors.Info
        _lblSTxRate_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSTxRate_8.Cursor = System.Windows.Forms.Cursors.Default
        _lblSTxRate_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSTxRate_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(_lblSTxRate_8, CType(8, Short))
        Me._lblSTxRate_8.Location = New System.Drawing.Point(328, 144)
        Me._lblSTxRate_8.Name = "_lblSTxRate_8"
        Me._lblSTxRate_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_8.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_8.TabIndex = 270
        Me._lblSTxRate_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_57.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_57.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_57, CType(57, Short))
        Me._lblFormLabel_57.Location = New System.Drawing.Point(280, 112)
        Me._lblFormLabel_57.Name = "_lblFormLabel_57"
        Me._lblFormLabel_57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_57.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_57.TabIndex = 269
        Me._lblFormLabel_57.Text = "Rate 3 "
        Me._lblFormLabel_57.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSTxRate_7.BackColor = System.Drawing.SystemColors.Info
        _lblSTxRate_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSTxRate_7.Cursor = System.Windows.Forms.Cursors.Default
        _lblSTxRate_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSTxRate_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(_lblSTxRate_7, CType(7, Short))
        Me._lblSTxRate_7.Location = New System.Drawing.Point(328, 112)
        Me._lblSTxRate_7.Name = "_lblSTxRate_7"
        Me._lblSTxRate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_7.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_7.TabIndex = 268
        Me._lblSTxRate_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_58.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_58.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_58, CType(58, Short))
        Me._lblFormLabel_58.Location = New System.Drawing.Point(280, 80)
        Me._lblFormLabel_58.Name = "_lblFormLabel_58"
        Me._lblFormLabel_58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_58.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_58.TabIndex = 267
        Me._lblFormLabel_58.Text = "Rate 2"
        Me._lblFormLabel_58.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSTxRate_6.BackColor = System.Drawing.SystemColors.Info
        _lblSTxRate_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSTxRate_6.Cursor = System.Windows.Forms.Cursors.Default
        _lblSTxRate_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSTxRate_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(_lblSTxRate_6, CType(6, Short))
        Me._lblSTxRate_6.Location = New System.Drawing.Point(328, 80)
        Me._lblSTxRate_6.Name = "_lblSTxRate_6"
        Me._lblSTxRate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_6.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_6.TabIndex = 266
        Me._lblSTxRate_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_59.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_59.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_59.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_59, CType(59, Short))
        Me._lblFormLabel_59.Location = New System.Drawing.Point(280, 48)
        Me._lblFormLabel_59.Name = "_lblFormLabel_59"
        Me._lblFormLabel_59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_59.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_59.TabIndex = 265
        Me._lblFormLabel_59.Text = "Rate 1"
        Me._lblFormLabel_59.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSTxRate_5.BackColor = System.Drawing.SystemColors.Info
        _lblSTxRate_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSTxRate_5.Cursor = System.Windows.Forms.Cursors.Default
        _lblSTxRate_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSTxRate_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTxRate.SetIndex(_lblSTxRate_5, CType(5, Short))
        Me._lblSTxRate_5.Location = New System.Drawing.Point(328, 48)
        Me._lblSTxRate_5.Name = "_lblSTxRate_5"
        Me._lblSTxRate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSTxRate_5.Size = New System.Drawing.Size(41, 17)
        Me._lblSTxRate_5.TabIndex = 264
        Me._lblSTxRate_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_60.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_60.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_60.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_60, CType(60, Short))
        Me._lblFormLabel_60.Location = New System.Drawing.Point(280, 16)
        Me._lblFormLabel_60.Name = "_lblFormLabel_60"
        Me._lblFormLabel_60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_60.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_60.TabIndex = 263
        Me._lblFormLabel_60.Text = "Scottish Tax Rates"
        _lblFormLabel_61.BackColor = System.Drawing.Color.Transparent
        _lblFormLabel_61.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_61.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_61, CType(61, Short))
        Me._lblFormLabel_61.Location = New System.Drawing.Point(304, 216)
        Me._lblFormLabel_61.Name = "_lblFormLabel_61"
        Me._lblFormLabel_61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_61.Size = New System.Drawing.Size(81, 33)
        Me._lblFormLabel_61.TabIndex = 262
        Me._lblFormLabel_61.Text = "Emergency Tax Code"
        Me._lblFormLabel_61.TextAlign = System.Drawing.ContentAlignment.TopCenter
        _lblETaxCode_1.BackColor = System.Drawing.SystemColors.Info
        _lblETaxCode_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblETaxCode_1.Cursor = System.Windows.Forms.Cursors.Default
        _lblETaxCode_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblETaxCode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblETaxCode.SetIndex(_lblETaxCode_1, CType(1, Short))
        Me._lblETaxCode_1.Location = New System.Drawing.Point(325, 248)
        Me._lblETaxCode_1.Name = "_lblETaxCode_1"
        Me._lblETaxCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblETaxCode_1.Size = New System.Drawing.Size(41, 17)
        Me._lblETaxCode_1.TabIndex = 261
        Me._lblETaxCode_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblFormLabel_62.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_62.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_62.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_62, CType(62, Short))
        Me._lblFormLabel_62.Location = New System.Drawing.Point(240, 176)
        Me._lblFormLabel_62.Name = "_lblFormLabel_62"
        Me._lblFormLabel_62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_62.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_62.TabIndex = 260
        Me._lblFormLabel_62.Text = "%"
        _lblFormLabel_63.BackColor = System.Drawing.SystemColors.Control
        _lblFormLabel_63.Cursor = System.Windows.Forms.Cursors.Default
        _lblFormLabel_63.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblFormLabel_63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_63, CType(63, Short))
        Me._lblFormLabel_63.Location = New System.Drawing.Point(32, 176)
        Me._lblFormLabel_63.Name = "_lblFormLabel_63"
        Me._lblFormLabel_63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_63.Size = New System.Drawing.Size(153, 17)
        Me._lblFormLabel_63.TabIndex = 259
        Me._lblFormLabel_63.Text = "Sub-contractor Net Rate"
        Me._lblFormLabel_63.TextAlign = System.Drawing.ContentAlignment.TopRight
        _lblSCRate_1.BackColor = System.Drawing.SystemColors.Info
        _lblSCRate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _lblSCRate_1.Cursor = System.Windows.Forms.Cursors.Default
        _lblSCRate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblSCRate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSCRate.SetIndex(_lblSCRate_1, CType(1, Short))
        Me._lblSCRate_1.Location = New System.Drawing.Point(192, 176)
        Me._lblSCRate_1.Name = "_lblSCRate_1"
        Me._lblSCRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSCRate_1.Size = New System.Drawing.Size(41, 17)
        Me._lblSCRate_1.TabIndex = 258
        Me._lblSCRate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._tabRates_TabPage2.Controls.Add(lblAUST)
        Me._tabRates_TabPage2.Controls.Add(lblUEL)
        Me._tabRates_TabPage2.Controls.Add(lblNICBand3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_0)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_1)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_2)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_4)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_5)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_6)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_7)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_0)
    End Sub
#End Region
End Class
