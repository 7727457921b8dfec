Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Me.lblStdNITableBBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBBand5_2016Onwards.Location = New System.Drawing.Point(101, 188)
        Me.lblStdNITableBBand5_2016Onwards.Name = "lblStdNITableBBand5_2016Onwards"
        Me.lblStdNITableBBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBBand5_2016Onwards.TabIndex = 276
        Me.lblStdNITableBBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableCBand5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCBand5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCBand5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCBand5_2016Onwards.Location = New System.Drawing.Point(141, 188)
        Me.lblStdNITableCBand5_2016Onwards.Name = "lblStdNITableCBand5_2016Onwards"
        Me.lblStdNITableCBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCBand5_2016Onwards.TabIndex = 277
        Me.lblStdNITableCBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableJBand5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJBand5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJBand5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJBand5_2016Onwards.Location = New System.Drawing.Point(181, 188)
        Me.lblStdNITableJBand5_2016Onwards.Name = "lblStdNITableJBand5_2016Onwards"
        Me.lblStdNITableJBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJBand5_2016Onwards.TabIndex = 278
        Me.lblStdNITableJBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableMBand5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMBand5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMBand5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMBand5_2016Onwards.Location = New System.Drawing.Point(296, 188)
        Me.lblStdNITableMBand5_2016Onwards.Name = "lblStdNITableMBand5_2016Onwards"
        Me.lblStdNITableMBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMBand5_2016Onwards.TabIndex = 279
        Me.lblStdNITableMBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableZBand5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZBand5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZBand5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZBand5_2016Onwards.Location = New System.Drawing.Point(336, 188)
        Me.lblStdNITableZBand5_2016Onwards.Name = "lblStdNITableZBand5_2016Onwards"
        Me.lblStdNITableZBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZBand5_2016Onwards.TabIndex = 280
        Me.lblStdNITableZBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label118.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(6, 191)
        Me.Label118.Name = "Label118"
        Me.Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label118.Size = New System.Drawing.Size(57, 17)
        Me.Label118.TabIndex = 281
        Me.Label118.Text = "> Band5"
        Me.lblStdNITableABand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableABand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableABand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableABand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableABand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableABand6_2016Onwards.Location = New System.Drawing.Point(61, 212)
        Me.lblStdNITableABand6_2016Onwards.Name = "lblStdNITableABand6_2016Onwards"
        Me.lblStdNITableABand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableABand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableABand6_2016Onwards.TabIndex = 282
        Me.lblStdNITableABand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableBBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBBand6_2016Onwards.Location = New System.Drawing.Point(101, 212)
        Me.lblStdNITableBBand6_2016Onwards.Name = "lblStdNITableBBand6_2016Onwards"
        Me.lblStdNITableBBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBBand6_2016Onwards.TabIndex = 283
        Me.lblStdNITableBBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableCBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCBand6_2016Onwards.Location = New System.Drawing.Point(141, 212)
        Me.lblStdNITableCBand6_2016Onwards.Name = "lblStdNITableCBand6_2016Onwards"
        Me.lblStdNITableCBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCBand6_2016Onwards.TabIndex = 284
        Me.lblStdNITableCBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableJBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJBand6_2016Onwards.Location = New System.Drawing.Point(181, 212)
        Me.lblStdNITableJBand6_2016Onwards.Name = "lblStdNITableJBand6_2016Onwards"
        Me.lblStdNITableJBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJBand6_2016Onwards.TabIndex = 285
        Me.lblStdNITableJBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableMBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMBand6_2016Onwards.Location = New System.Drawing.Point(296, 212)
        Me.lblStdNITableMBand6_2016Onwards.Name = "lblStdNITableMBand6_2016Onwards"
        Me.lblStdNITableMBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMBand6_2016Onwards.TabIndex = 286
        Me.lblStdNITableMBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableZBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZBand6_2016Onwards.Location = New System.Drawing.Point(336, 212)
        Me.lblStdNITableZBand6_2016Onwards.Name = "lblStdNITableZBand6_2016Onwards"
        Me.lblStdNITableZBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZBand6_2016Onwards.TabIndex = 287
        Me.lblStdNITableZBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label126.BackColor = System.Drawing.SystemColors.Control
        Me.Label126.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label126.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label126.Location = New System.Drawing.Point(6, 215)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label126.Size = New System.Drawing.Size(57, 17)
        Me.Label126.TabIndex = 288
        Me.Label126.Text = "> Band6"
        Me.lblStdNITableAUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableAUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableAUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableAUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableAUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableAUEL_2016Onwards.Location = New System.Drawing.Point(61, 236)
        Me.lblStdNITableAUEL_2016Onwards.Name = "lblStdNITableAUEL_2016Onwards"
        Me.lblStdNITableAUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableAUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableAUEL_2016Onwards.TabIndex = 289
        Me.lblStdNITableAUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableBUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBUEL_2016Onwards.Location = New System.Drawing.Point(101, 236)
        Me.lblStdNITableBUEL_2016Onwards.Name = "lblStdNITableBUEL_2016Onwards"
        Me.lblStdNITableBUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBUEL_2016Onwards.TabIndex = 290
        Me.lblStdNITableBUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableCUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCUEL_2016Onwards.Location = New System.Drawing.Point(141, 236)
        Me.lblStdNITableCUEL_2016Onwards.Name = "lblStdNITableCUEL_2016Onwards"
        Me.lblStdNITableCUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCUEL_2016Onwards.TabIndex = 291
        Me.lblStdNITableCUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableJUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJUEL_2016Onwards.Location = New System.Drawing.Point(181, 236)
        Me.lblStdNITableJUEL_2016Onwards.Name = "lblStdNITableJUEL_2016Onwards"
        Me.lblStdNITableJUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJUEL_2016Onwards.TabIndex = 292
        Me.lblStdNITableJUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableMUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMUEL_2016Onwards.Location = New System.Drawing.Point(296, 236)
        Me.lblStdNITableMUEL_2016Onwards.Name = "lblStdNITableMUEL_2016Onwards"
        Me.lblStdNITableMUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMUEL_2016Onwards.TabIndex = 293
        Me.lblStdNITableMUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableZUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZUEL_2016Onwards.Location = New System.Drawing.Point(336, 236)
        Me.lblStdNITableZUEL_2016Onwards.Name = "lblStdNITableZUEL_2016Onwards"
        Me.lblStdNITableZUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZUEL_2016Onwards.TabIndex = 294
        Me.lblStdNITableZUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label134.BackColor = System.Drawing.SystemColors.Control
        Me.Label134.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label134.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label134.Location = New System.Drawing.Point(6, 239)
        Me.Label134.Name = "Label134"
        Me.Label134.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label134.Size = New System.Drawing.Size(49, 17)
        Me.Label134.TabIndex = 295
        Me.Label134.Text = "> UEL"
        Me.lblStdNIErOver21LEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21LEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21LEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21LEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21LEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21LEL_2016Onwards.Location = New System.Drawing.Point(233, 68)
        Me.lblStdNIErOver21LEL_2016Onwards.Name = "lblStdNIErOver21LEL_2016Onwards"
        Me.lblStdNIErOver21LEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21LEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21LEL_2016Onwards.TabIndex = 296
        Me.lblStdNIErOver21LEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band1_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band1_2016Onwards.Location = New System.Drawing.Point(233, 92)
        Me.lblStdNIErOver21Band1_2016Onwards.Name = "lblStdNIErOver21Band1_2016Onwards"
        Me.lblStdNIErOver21Band1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band1_2016Onwards.TabIndex = 297
        Me.lblStdNIErOver21Band1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band2_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band2_2016Onwards.Location = New System.Drawing.Point(233, 116)
        Me.lblStdNIErOver21Band2_2016Onwards.Name = "lblStdNIErOver21Band2_2016Onwards"
        Me.lblStdNIErOver21Band2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band2_2016Onwards.TabIndex = 298
        Me.lblStdNIErOver21Band2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band3_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band3_2016Onwards.Location = New System.Drawing.Point(233, 140)
        Me.lblStdNIErOver21Band3_2016Onwards.Name = "lblStdNIErOver21Band3_2016Onwards"
        Me.lblStdNIErOver21Band3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band3_2016Onwards.TabIndex = 299
        Me.lblStdNIErOver21Band3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band4_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band4_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band4_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band4_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band4_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band4_2016Onwards.Location = New System.Drawing.Point(233, 164)
        Me.lblStdNIErOver21Band4_2016Onwards.Name = "lblStdNIErOver21Band4_2016Onwards"
        Me.lblStdNIErOver21Band4_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band4_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band4_2016Onwards.TabIndex = 300
        Me.lblStdNIErOver21Band4_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band5_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band5_2016Onwards.Location = New System.Drawing.Point(233, 188)
        Me.lblStdNIErOver21Band5_2016Onwards.Name = "lblStdNIErOver21Band5_2016Onwards"
        Me.lblStdNIErOver21Band5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band5_2016Onwards.TabIndex = 301
        Me.lblStdNIErOver21Band5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21Band6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21Band6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21Band6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21Band6_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21Band6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21Band6_2016Onwards.Location = New System.Drawing.Point(233, 212)
        Me.lblStdNIErOver21Band6_2016Onwards.Name = "lblStdNIErOver21Band6_2016Onwards"
        Me.lblStdNIErOver21Band6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21Band6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21Band6_2016Onwards.TabIndex = 302
        Me.lblStdNIErOver21Band6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErOver21UEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErOver21UEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErOver21UEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErOver21UEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErOver21UEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErOver21UEL_2016Onwards.Location = New System.Drawing.Point(233, 236)
        Me.lblStdNIErOver21UEL_2016Onwards.Name = "lblStdNIErOver21UEL_2016Onwards"
        Me.lblStdNIErOver21UEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErOver21UEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErOver21UEL_2016Onwards.TabIndex = 303
        Me.lblStdNIErOver21UEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label143.BackColor = System.Drawing.SystemColors.Control
        Me.Label143.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label143.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label143.Location = New System.Drawing.Point(21, 31)
        Me.Label143.Name = "Label143"
        Me.Label143.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label143.Size = New System.Drawing.Size(17, 17)
        Me.Label143.TabIndex = 95
        Me.Label143.Text = "%"
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label116)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label115)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label114)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21LEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21Band6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErUnder21UEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBLEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableALEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCLEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJLEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMLEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZLEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label35)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label51)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label63)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label70)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label77)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label84)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableABand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBBand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCBand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJBand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMBand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZBand6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label91)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableAUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableBUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableCUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableJUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableMUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNITableZUEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.Label98)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21LEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band1)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band2)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band3)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band4)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band5)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21Band6)
        Me.fraStdNI2015Onwards.Controls.Add(Me.lblStdNIErOver21UEL)
        Me.fraStdNI2015Onwards.Controls.Add(Me._lblFormLabel_85)
        Me.fraStdNI2015Onwards.Location = New System.Drawing.Point(3, 12)
        Me.fraStdNI2015Onwards.Name = "fraStdNI2015Onwards"
        Me.fraStdNI2015Onwards.Size = New System.Drawing.Size(481, 265)
        Me.fraStdNI2015Onwards.TabIndex = 241
        Me.fraStdNI2015Onwards.TabStop = False
        Me.Label116.BackColor = System.Drawing.SystemColors.Control
        Me.Label116.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label116.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(295, 14)
        Me.Label116.Name = "Label116"
        Me.Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label116.Size = New System.Drawing.Size(103, 17)
        Me.Label116.TabIndex = 314
        Me.Label116.Text = "Under 21 year old's"
        Me.Label115.BackColor = System.Drawing.SystemColors.Control
        Me.Label115.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label115.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(58, 46)
        Me.Label115.Name = "Label115"
        Me.Label115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label115.Size = New System.Drawing.Size(357, 17)
        Me.Label115.TabIndex = 313
        Me.Label115.Text = "    A           B           C           J                                M           Z"
        Me.Label114.BackColor = System.Drawing.SystemColors.Control
        Me.Label114.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label114.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(58, 31)
        Me.Label114.Name = "Label114"
        Me.Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label114.Size = New System.Drawing.Size(366, 17)
        Me.Label114.TabIndex = 312
        Me.Label114.Text = "Table     Table     Table     Table      Employer    Table    Table     Employe" & _
            "r"
        Me.lblStdNIErUnder21LEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21LEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21LEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21LEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21LEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21LEL.Location = New System.Drawing.Point(373, 68)
        Me.lblStdNIErUnder21LEL.Name = "lblStdNIErUnder21LEL"
        Me.lblStdNIErUnder21LEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21LEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21LEL.TabIndex = 304
        Me.lblStdNIErUnder21LEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band1.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band1.Location = New System.Drawing.Point(373, 92)
        Me.lblStdNIErUnder21Band1.Name = "lblStdNIErUnder21Band1"
        Me.lblStdNIErUnder21Band1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band1.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band1.TabIndex = 305
        Me.lblStdNIErUnder21Band1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band2.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band2.Location = New System.Drawing.Point(373, 116)
        Me.lblStdNIErUnder21Band2.Name = "lblStdNIErUnder21Band2"
        Me.lblStdNIErUnder21Band2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band2.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band2.TabIndex = 306
        Me.lblStdNIErUnder21Band2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band3.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band3.Location = New System.Drawing.Point(373, 140)
        Me.lblStdNIErUnder21Band3.Name = "lblStdNIErUnder21Band3"
        Me.lblStdNIErUnder21Band3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band3.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band3.TabIndex = 307
        Me.lblStdNIErUnder21Band3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band4.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band4.Location = New System.Drawing.Point(373, 164)
        Me.lblStdNIErUnder21Band4.Name = "lblStdNIErUnder21Band4"
        Me.lblStdNIErUnder21Band4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band4.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band4.TabIndex = 308
        Me.lblStdNIErUnder21Band4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band5.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band5.Location = New System.Drawing.Point(373, 188)
        Me.lblStdNIErUnder21Band5.Name = "lblStdNIErUnder21Band5"
        Me.lblStdNIErUnder21Band5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band5.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band5.TabIndex = 309
        Me.lblStdNIErUnder21Band5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21Band6.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band6.Location = New System.Drawing.Point(373, 212)
        Me.lblStdNIErUnder21Band6.Name = "lblStdNIErUnder21Band6"
        Me.lblStdNIErUnder21Band6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band6.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band6.TabIndex = 310
        Me.lblStdNIErUnder21Band6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIErUnder21UEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21UEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21UEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21UEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21UEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21UEL.Location = New System.Drawing.Point(373, 236)
        Me.lblStdNIErUnder21UEL.Name = "lblStdNIErUnder21UEL"
        Me.lblStdNIErUnder21UEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21UEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21UEL.TabIndex = 311
        Me.lblStdNIErUnder21UEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableBLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBLEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBLEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBLEL.Location = New System.Drawing.Point(101, 68)
        Me.lblStdNITableBLEL.Name = "lblStdNITableBLEL"
        Me.lblStdNITableBLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBLEL.TabIndex = 240
        Me.lblStdNITableBLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableALEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableALEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableALEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableALEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableALEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableALEL.Location = New System.Drawing.Point(61, 68)
        Me.lblStdNITableALEL.Name = "lblStdNITableALEL"
        Me.lblStdNITableALEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableALEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableALEL.TabIndex = 241
        Me.lblStdNITableALEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableCLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCLEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCLEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCLEL.Location = New System.Drawing.Point(141, 68)
        Me.lblStdNITableCLEL.Name = "lblStdNITableCLEL"
        Me.lblStdNITableCLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCLEL.TabIndex = 242
        Me.lblStdNITableCLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableJLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJLEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJLEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJLEL.Location = New System.Drawing.Point(181, 68)
        Me.lblStdNITableJLEL.Name = "lblStdNITableJLEL"
        Me.lblStdNITableJLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJLEL.TabIndex = 243
        Me.lblStdNITableJLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableMLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMLEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMLEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMLEL.Location = New System.Drawing.Point(281, 68)
        Me.lblStdNITableMLEL.Name = "lblStdNITableMLEL"
        Me.lblStdNITableMLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMLEL.TabIndex = 244
        Me.lblStdNITableMLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableZLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZLEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZLEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZLEL.Location = New System.Drawing.Point(321, 68)
        Me.lblStdNITableZLEL.Name = "lblStdNITableZLEL"
        Me.lblStdNITableZLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZLEL.TabIndex = 245
        Me.lblStdNITableZLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(6, 71)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(49, 17)
        Me.Label35.TabIndex = 246
        Me.Label35.Text = "> LEL"
        Me.lblStdNITableABand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableABand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableABand1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableABand1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableABand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableABand1.Location = New System.Drawing.Point(61, 92)
        Me.lblStdNITableABand1.Name = "lblStdNITableABand1"
        Me.lblStdNITableABand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableABand1.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableABand1.TabIndex = 247
        Me.lblStdNITableABand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNITableBBand1.BackColor = System.Drawing.SystemColors.Info
    End Sub
#End Region
End Class
