Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(235, 1)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(27, 17)
        Me.Label104.TabIndex = 4
        Me.Label104.Text = "3"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(167, 1)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(27, 17)
        Me.Label106.TabIndex = 4
        Me.Label106.Text = "5"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(201, 1)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(27, 17)
        Me.Label105.TabIndex = 4
        Me.Label105.Text = "4"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabCANopen
        '
        Me.tabCANopen.Controls.Add(Me.TableLayoutPanel6)
        Me.tabCANopen.Controls.Add(Me.TableLayoutPanel5)
        Me.tabCANopen.Location = New System.Drawing.Point(4, 22)
        Me.tabCANopen.Margin = New System.Windows.Forms.Padding(1)
        Me.tabCANopen.Name = "tabCANopen"
        Me.tabCANopen.Padding = New System.Windows.Forms.Padding(1)
        Me.tabCANopen.Size = New System.Drawing.Size(768, 384)
        Me.tabCANopen.TabIndex = 5
        Me.tabCANopen.Text = "CANopen"
        Me.tabCANopen.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 7
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.numRPDO5, 5, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.numRPDO4, 5, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRPDO5, 4, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRPDO4, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.numRPDO3, 5, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.numRPDO2, 5, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.numRPDO1, 5, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO10, 2, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO10, 1, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO9, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO9, 2, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO8, 2, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO7, 2, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO5, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO2, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO6, 2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO4, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO3, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.numTPDO1, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO8, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO7, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO6, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO5, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO4, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO3, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRPDO3, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRPDO2, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO2, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTPDO1, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRPDO1, 4, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label21, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 5, 0)
        Me.TableLayoutPanel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 119)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 11
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(764, 269)
        Me.TableLayoutPanel6.TabIndex = 3
        '
        'numRPDO5
        '
        Me.numRPDO5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numRPDO5.Location = New System.Drawing.Point(573, 123)
        Me.numRPDO5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numRPDO5.Name = "numRPDO5"
        Me.numRPDO5.Size = New System.Drawing.Size(146, 20)
        Me.numRPDO5.TabIndex = 14
        '
        'numRPDO4
        '
        Me.numRPDO4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numRPDO4.Location = New System.Drawing.Point(573, 99)
        Me.numRPDO4.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numRPDO4.Name = "numRPDO4"
        Me.numRPDO4.Size = New System.Drawing.Size(146, 20)
        Me.numRPDO4.TabIndex = 13
        '
        'lblRPDO5
        '
        Me.lblRPDO5.AutoSize = True
        Me.lblRPDO5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRPDO5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRPDO5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRPDO5.Location = New System.Drawing.Point(421, 120)
        Me.lblRPDO5.Name = "lblRPDO5"
        Me.lblRPDO5.Size = New System.Drawing.Size(146, 24)
        Me.lblRPDO5.TabIndex = 20
        Me.lblRPDO5.Text = "RPDO 5"
        Me.lblRPDO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPDO4
        '
        Me.lblRPDO4.AutoSize = True
        Me.lblRPDO4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRPDO4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRPDO4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRPDO4.Location = New System.Drawing.Point(421, 96)
        Me.lblRPDO4.Name = "lblRPDO4"
        Me.lblRPDO4.Size = New System.Drawing.Size(146, 24)
        Me.lblRPDO4.TabIndex = 19
        Me.lblRPDO4.Text = "RPDO 4"
        Me.lblRPDO4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numRPDO3
        '
        Me.numRPDO3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numRPDO3.Location = New System.Drawing.Point(573, 75)
        Me.numRPDO3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numRPDO3.Name = "numRPDO3"
        Me.numRPDO3.Size = New System.Drawing.Size(146, 20)
        Me.numRPDO3.TabIndex = 12
        '
        'numRPDO2
        '
        Me.numRPDO2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numRPDO2.Location = New System.Drawing.Point(573, 51)
        Me.numRPDO2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numRPDO2.Name = "numRPDO2"
        Me.numRPDO2.Size = New System.Drawing.Size(146, 20)
        Me.numRPDO2.TabIndex = 11
        '
        'numRPDO1
        '
        Me.numRPDO1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numRPDO1.Location = New System.Drawing.Point(573, 27)
        Me.numRPDO1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numRPDO1.Name = "numRPDO1"
        Me.numRPDO1.Size = New System.Drawing.Size(146, 20)
        Me.numRPDO1.TabIndex = 10
        '
        'numTPDO10
        '
        Me.numTPDO10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO10.Location = New System.Drawing.Point(193, 243)
        Me.numTPDO10.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO10.Name = "numTPDO10"
        Me.numTPDO10.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO10.TabIndex = 9
        '
        'lblTPDO10
        '
        Me.lblTPDO10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO10.Location = New System.Drawing.Point(41, 240)
        Me.lblTPDO10.Name = "lblTPDO10"
        Me.lblTPDO10.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO10.TabIndex = 12
        Me.lblTPDO10.Text = "TPDO 10"
        Me.lblTPDO10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO9
        '
        Me.lblTPDO9.AutoSize = True
        Me.lblTPDO9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO9.Location = New System.Drawing.Point(41, 216)
        Me.lblTPDO9.Name = "lblTPDO9"
        Me.lblTPDO9.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO9.TabIndex = 11
        Me.lblTPDO9.Text = "TPDO 9"
        Me.lblTPDO9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numTPDO9
        '
        Me.numTPDO9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO9.Location = New System.Drawing.Point(193, 219)
        Me.numTPDO9.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO9.Name = "numTPDO9"
        Me.numTPDO9.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO9.TabIndex = 8
        '
        'numTPDO8
        '
        Me.numTPDO8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO8.Location = New System.Drawing.Point(193, 195)
        Me.numTPDO8.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO8.Name = "numTPDO8"
        Me.numTPDO8.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO8.TabIndex = 7
        '
        'numTPDO7
        '
        Me.numTPDO7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO7.Location = New System.Drawing.Point(193, 171)
        Me.numTPDO7.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO7.Name = "numTPDO7"
        Me.numTPDO7.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO7.TabIndex = 6
        '
        'numTPDO5
        '
        Me.numTPDO5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO5.Location = New System.Drawing.Point(193, 123)
        Me.numTPDO5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO5.Name = "numTPDO5"
        Me.numTPDO5.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO5.TabIndex = 4
        '
        'numTPDO2
        '
        Me.numTPDO2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO2.Location = New System.Drawing.Point(193, 51)
        Me.numTPDO2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO2.Name = "numTPDO2"
        Me.numTPDO2.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO2.TabIndex = 1
        '
        'numTPDO6
        '
        Me.numTPDO6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO6.Location = New System.Drawing.Point(193, 147)
        Me.numTPDO6.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO6.Name = "numTPDO6"
        Me.numTPDO6.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO6.TabIndex = 5
        '
        'numTPDO4
        '
        Me.numTPDO4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO4.Location = New System.Drawing.Point(193, 99)
        Me.numTPDO4.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO4.Name = "numTPDO4"
        Me.numTPDO4.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO4.TabIndex = 3
        '
        'numTPDO3
        '
        Me.numTPDO3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO3.Location = New System.Drawing.Point(193, 75)
        Me.numTPDO3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO3.Name = "numTPDO3"
        Me.numTPDO3.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO3.TabIndex = 2
        '
        'numTPDO1
        '
        Me.numTPDO1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTPDO1.Location = New System.Drawing.Point(193, 27)
        Me.numTPDO1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numTPDO1.Name = "numTPDO1"
        Me.numTPDO1.Size = New System.Drawing.Size(146, 20)
        Me.numTPDO1.TabIndex = 0
        '
        'lblTPDO8
        '
        Me.lblTPDO8.AutoSize = True
        Me.lblTPDO8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO8.Location = New System.Drawing.Point(41, 192)
        Me.lblTPDO8.Name = "lblTPDO8"
        Me.lblTPDO8.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO8.TabIndex = 0
        Me.lblTPDO8.Text = "TPDO 8"
        Me.lblTPDO8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO7
        '
        Me.lblTPDO7.AutoSize = True
        Me.lblTPDO7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO7.Location = New System.Drawing.Point(41, 168)
        Me.lblTPDO7.Name = "lblTPDO7"
        Me.lblTPDO7.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO7.TabIndex = 0
        Me.lblTPDO7.Text = "TPDO 7"
        Me.lblTPDO7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO6
        '
        Me.lblTPDO6.AutoSize = True
        Me.lblTPDO6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO6.Location = New System.Drawing.Point(41, 144)
        Me.lblTPDO6.Name = "lblTPDO6"
        Me.lblTPDO6.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO6.TabIndex = 0
        Me.lblTPDO6.Text = "TPDO 6"
        Me.lblTPDO6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO5
        '
        Me.lblTPDO5.AutoSize = True
        Me.lblTPDO5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO5.Location = New System.Drawing.Point(41, 120)
        Me.lblTPDO5.Name = "lblTPDO5"
        Me.lblTPDO5.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO5.TabIndex = 0
        Me.lblTPDO5.Text = "TPDO 5"
        Me.lblTPDO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO4
        '
        Me.lblTPDO4.AutoSize = True
        Me.lblTPDO4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO4.Location = New System.Drawing.Point(41, 96)
        Me.lblTPDO4.Name = "lblTPDO4"
        Me.lblTPDO4.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO4.TabIndex = 0
        Me.lblTPDO4.Text = "TPDO 4"
        Me.lblTPDO4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO3
        '
        Me.lblTPDO3.AutoSize = True
        Me.lblTPDO3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO3.Location = New System.Drawing.Point(41, 72)
        Me.lblTPDO3.Name = "lblTPDO3"
        Me.lblTPDO3.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO3.TabIndex = 0
        Me.lblTPDO3.Text = "TPDO 3"
        Me.lblTPDO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPDO3
        '
        Me.lblRPDO3.AutoSize = True
        Me.lblRPDO3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRPDO3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRPDO3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRPDO3.Location = New System.Drawing.Point(421, 72)
        Me.lblRPDO3.Name = "lblRPDO3"
        Me.lblRPDO3.Size = New System.Drawing.Size(146, 24)
        Me.lblRPDO3.TabIndex = 0
        Me.lblRPDO3.Text = "RPDO 3"
        Me.lblRPDO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPDO2
        '
        Me.lblRPDO2.AutoSize = True
        Me.lblRPDO2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRPDO2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRPDO2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRPDO2.Location = New System.Drawing.Point(421, 48)
        Me.lblRPDO2.Name = "lblRPDO2"
        Me.lblRPDO2.Size = New System.Drawing.Size(146, 24)
        Me.lblRPDO2.TabIndex = 0
        Me.lblRPDO2.Text = "RPDO 2"
        Me.lblRPDO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO2
        '
        Me.lblTPDO2.AutoSize = True
        Me.lblTPDO2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO2.Location = New System.Drawing.Point(41, 48)
        Me.lblTPDO2.Name = "lblTPDO2"
        Me.lblTPDO2.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO2.TabIndex = 0
        Me.lblTPDO2.Text = "TPDO 2"
        Me.lblTPDO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPDO1
        '
        Me.lblTPDO1.AutoSize = True
        Me.lblTPDO1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTPDO1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPDO1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTPDO1.Location = New System.Drawing.Point(41, 24)
        Me.lblTPDO1.Name = "lblTPDO1"
        Me.lblTPDO1.Size = New System.Drawing.Size(146, 24)
        Me.lblTPDO1.TabIndex = 0
        Me.lblTPDO1.Text = "TPDO 1"
        Me.lblTPDO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPDO1
        '
        Me.lblRPDO1.AutoSize = True
        Me.lblRPDO1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRPDO1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRPDO1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRPDO1.Location = New System.Drawing.Point(421, 24)
        Me.lblRPDO1.Name = "lblRPDO1"
        Me.lblRPDO1.Size = New System.Drawing.Size(146, 24)
        Me.lblRPDO1.TabIndex = 0
        Me.lblRPDO1.Text = "RPDO 1"
        Me.lblRPDO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(41, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(146, 24)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Transmit PDO"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(421, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(146, 24)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Receive PDO"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(193, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(146, 24)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Event Time"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Location = New System.Drawing.Point(573, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(146, 24)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Event Time"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnOp, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPreOp, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.numNodeID, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.numInhibit, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.numHeartbeat, 3, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Button3, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Button4, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button5, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Button6, 1, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(1, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(766, 112)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'btnOp
        '
        Me.btnOp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOp.Location = New System.Drawing.Point(614, 3)
        Me.btnOp.Name = "btnOp"
        Me.btnOp.Size = New System.Drawing.Size(149, 22)
        Me.btnOp.TabIndex = 12
        Me.btnOp.Text = "Set Operational Mode"
        Me.btnOp.UseVisualStyleBackColor = True
        '
        'btnPreOp
        '
        Me.btnPreOp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreOp.Location = New System.Drawing.Point(461, 3)
        Me.btnPreOp.Name = "btnPreOp"
        Me.btnPreOp.Size = New System.Drawing.Size(147, 22)
        Me.btnPreOp.TabIndex = 11
        Me.btnPreOp.Text = "Set Pre-Operational Mode"
        Me.btnPreOp.UseVisualStyleBackColor = True
        '
        'numNodeID
        '
        Me.numNodeID.Location = New System.Drawing.Point(614, 31)
        Me.numNodeID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numNodeID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNodeID.Name = "numNodeID"
        Me.numNodeID.Size = New System.Drawing.Size(100, 20)
        Me.numNodeID.TabIndex = 10
        Me.numNodeID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(461, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 28)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Node ID"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numInhibit
        '
        Me.numInhibit.Location = New System.Drawing.Point(614, 59)
        Me.numInhibit.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numInhibit.Name = "numInhibit"
        Me.numInhibit.Size = New System.Drawing.Size(100, 20)
        Me.numInhibit.TabIndex = 1
        '
        'numHeartbeat
        '
        Me.numHeartbeat.Location = New System.Drawing.Point(614, 87)
        Me.numHeartbeat.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numHeartbeat.Name = "numHeartbeat"
        Me.numHeartbeat.Size = New System.Drawing.Size(100, 20)
        Me.numHeartbeat.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(461, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(147, 28)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Inhibit Timer"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(461, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 28)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Heartbeat Time"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(223, 22)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Save All Parameters"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(3, 31)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(223, 22)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Save Communication Parameters"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(3, 59)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(223, 22)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Save Application Parameters"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(232, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(223, 22)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Restore All Parameters"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(232, 31)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(223, 22)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Restore Communication Parameters"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(232, 59)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(223, 22)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Restore Application Parameters"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'tabTxRates
        '
        Me.tabTxRates.Controls.Add(Me.tlTransmissionRates)
        Me.tabTxRates.Location = New System.Drawing.Point(4, 22)
        Me.tabTxRates.Name = "tabTxRates"
        Me.tabTxRates.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTxRates.Size = New System.Drawing.Size(768, 384)
        Me.tabTxRates.TabIndex = 6
        Me.tabTxRates.Text = "Transmission Rates"
        Me.tabTxRates.UseVisualStyleBackColor = True
        '
        'tlTransmissionRates
        '
        Me.tlTransmissionRates.ColumnCount = 2
        Me.tlTransmissionRates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.72861!))
        Me.tlTransmissionRates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.27139!))
        Me.tlTransmissionRates.Controls.Add(Me.Label10, 0, 0)
        Me.tlTransmissionRates.Controls.Add(Me.Label11, 1, 0)
        Me.tlTransmissionRates.Controls.Add(Me.lblTxAD5, 0, 5)
        Me.tlTransmissionRates.Controls.Add(Me.lblTxAD4, 0, 4)
        Me.tlTransmissionRates.Controls.Add(Me.lblTxAD3, 0, 3)
        Me.tlTransmissionRates.Controls.Add(Me.lblTxAD2, 0, 2)
        Me.tlTransmissionRates.Controls.Add(Me.lblTxDIGIN, 0, 1)
        Me.tlTransmissionRates.Controls.Add(Me.numTxAD5, 1, 5)
        Me.tlTransmissionRates.Controls.Add(Me.numTxAD4, 1, 4)
        Me.tlTransmissionRates.Controls.Add(Me.numTxAD3, 1, 3)
        Me.tlTransmissionRates.Controls.Add(Me.numTxAD2, 1, 2)
        Me.tlTransmissionRates.Controls.Add(Me.numTxDIGIN, 1, 1)
        Me.tlTransmissionRates.Enabled = False
        Me.tlTransmissionRates.Location = New System.Drawing.Point(184, 87)
        Me.tlTransmissionRates.Name = "tlTransmissionRates"
        Me.tlTransmissionRates.RowCount = 6
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlTransmissionRates.Size = New System.Drawing.Size(339, 153)
        Me.tlTransmissionRates.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 25)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Message"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(96, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 25)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Milliseconds"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTxAD5
        '
        Me.lblTxAD5.AutoSize = True
        Me.lblTxAD5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxAD5.Location = New System.Drawing.Point(3, 125)
        Me.lblTxAD5.Name = "lblTxAD5"
        Me.lblTxAD5.Size = New System.Drawing.Size(87, 28)
        Me.lblTxAD5.TabIndex = 9
        Me.lblTxAD5.Text = "AD5"
        Me.lblTxAD5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTxAD4
        '
        Me.lblTxAD4.AutoSize = True
        Me.lblTxAD4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxAD4.Location = New System.Drawing.Point(3, 100)
        Me.lblTxAD4.Name = "lblTxAD4"
        Me.lblTxAD4.Size = New System.Drawing.Size(87, 25)
        Me.lblTxAD4.TabIndex = 8
        Me.lblTxAD4.Text = "AD4"
        Me.lblTxAD4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTxAD3
        '
        Me.lblTxAD3.AutoSize = True
        Me.lblTxAD3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxAD3.Location = New System.Drawing.Point(3, 75)
        Me.lblTxAD3.Name = "lblTxAD3"
        Me.lblTxAD3.Size = New System.Drawing.Size(87, 25)
        Me.lblTxAD3.TabIndex = 7
        Me.lblTxAD3.Text = "AD3"
        Me.lblTxAD3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTxAD2
        '
        Me.lblTxAD2.AutoSize = True
        Me.lblTxAD2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxAD2.Location = New System.Drawing.Point(3, 50)
        Me.lblTxAD2.Name = "lblTxAD2"
        Me.lblTxAD2.Size = New System.Drawing.Size(87, 25)
        Me.lblTxAD2.TabIndex = 6
        Me.lblTxAD2.Text = "AD2"
        Me.lblTxAD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTxDIGIN
        '
        Me.lblTxDIGIN.AutoSize = True
        Me.lblTxDIGIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxDIGIN.Location = New System.Drawing.Point(3, 25)
        Me.lblTxDIGIN.Name = "lblTxDIGIN"
        Me.lblTxDIGIN.Size = New System.Drawing.Size(87, 25)
        Me.lblTxDIGIN.TabIndex = 5
        Me.lblTxDIGIN.Text = "DIGIN"
        Me.lblTxDIGIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numTxAD5
        '
        Me.numTxAD5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTxAD5.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTxAD5.Location = New System.Drawing.Point(96, 128)
        Me.numTxAD5.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.numTxAD5.Name = "numTxAD5"
        Me.numTxAD5.Size = New System.Drawing.Size(240, 20)
        Me.numTxAD5.TabIndex = 4
        Me.numTxAD5.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numTxAD4
        '
        Me.numTxAD4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTxAD4.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTxAD4.Location = New System.Drawing.Point(96, 103)
        Me.numTxAD4.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.numTxAD4.Name = "numTxAD4"
        Me.numTxAD4.Size = New System.Drawing.Size(240, 20)
        Me.numTxAD4.TabIndex = 3
        Me.numTxAD4.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numTxAD3
        '
        Me.numTxAD3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTxAD3.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTxAD3.Location = New System.Drawing.Point(96, 78)
        Me.numTxAD3.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.numTxAD3.Name = "numTxAD3"
        Me.numTxAD3.Size = New System.Drawing.Size(240, 20)
        Me.numTxAD3.TabIndex = 2
        Me.numTxAD3.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numTxAD2
        '
        Me.numTxAD2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTxAD2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTxAD2.Location = New System.Drawing.Point(96, 53)
        Me.numTxAD2.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.numTxAD2.Name = "numTxAD2"
        Me.numTxAD2.Size = New System.Drawing.Size(240, 20)
        Me.numTxAD2.TabIndex = 1
        Me.numTxAD2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numTxDIGIN
        '
        Me.numTxDIGIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTxDIGIN.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTxDIGIN.Location = New System.Drawing.Point(96, 28)
        Me.numTxDIGIN.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.numTxDIGIN.Name = "numTxDIGIN"
        Me.numTxDIGIN.Size = New System.Drawing.Size(240, 20)
        Me.numTxDIGIN.TabIndex = 0
        Me.numTxDIGIN.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'tabSourceAddress
        '
        Me.tabSourceAddress.Controls.Add(Me.GroupBox5)
        Me.tabSourceAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSourceAddress.Name = "tabSourceAddress"
        Me.tabSourceAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSourceAddress.Size = New System.Drawing.Size(768, 384)
        Me.tabSourceAddress.TabIndex = 8
        Me.tabSourceAddress.Text = "Source Address"
        Me.tabSourceAddress.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button7)
        Me.GroupBox5.Controls.Add(Me.cbSAReboot)
        Me.GroupBox5.Controls.Add(Me.GroupBox3)
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton1)
        Me.GroupBox5.Location = New System.Drawing.Point(178, 107)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(377, 133)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Source Address Configuration"
        '
        'Button7
        '
        Me.Button7.AutoSize = True
        Me.Button7.Location = New System.Drawing.Point(242, 75)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(124, 40)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Set Source Address"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cbSAReboot
        '
        Me.cbSAReboot.AutoSize = True
        Me.cbSAReboot.Location = New System.Drawing.Point(103, 76)
        Me.cbSAReboot.Name = "cbSAReboot"
        Me.cbSAReboot.Size = New System.Drawing.Size(110, 17)
        Me.cbSAReboot.TabIndex = 5
        Me.cbSAReboot.Text = "Reboot Hardware"
        Me.cbSAReboot.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numDestSA)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(174, 49)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Destination Source Address"
        '
        'numDestSA
        '
        Me.numDestSA.Hexadecimal = True
        Me.numDestSA.Location = New System.Drawing.Point(6, 19)
        Me.numDestSA.Maximum = New Decimal(New Integer() {224, 0, 0, 0})
        Me.numDestSA.Minimum = New Decimal(New Integer() {217, 0, 0, 0})
        Me.numDestSA.Name = "numDestSA"
        Me.numDestSA.Size = New System.Drawing.Size(153, 20)
        Me.numDestSA.TabIndex = 0
        Me.numDestSA.Value = New Decimal(New Integer() {217, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.numNewSA)
        Me.GroupBox4.Location = New System.Drawing.Point(191, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(175, 49)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "New Source Address"
        '
        'numNewSA
        '
        Me.numNewSA.Hexadecimal = True
        Me.numNewSA.Location = New System.Drawing.Point(6, 19)
        Me.numNewSA.Maximum = New Decimal(New Integer() {224, 0, 0, 0})
        Me.numNewSA.Minimum = New Decimal(New Integer() {217, 0, 0, 0})
        Me.numNewSA.Name = "numNewSA"
        Me.numNewSA.Size = New System.Drawing.Size(152, 20)
        Me.numNewSA.TabIndex = 0
        Me.numNewSA.Value = New Decimal(New Integer() {217, 0, 0, 0})
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(17, 98)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Decimal"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 75)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Hex"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'tabMisc
        '
        Me.tabMisc.Controls.Add(Me.bntResetEEPROM)
        Me.tabMisc.Location = New System.Drawing.Point(4, 22)
        Me.tabMisc.Name = "tabMisc"
        Me.tabMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMisc.Size = New System.Drawing.Size(768, 384)
        Me.tabMisc.TabIndex = 9
        Me.tabMisc.Text = "Miscellaneous"
        Me.tabMisc.UseVisualStyleBackColor = True
        '
        'bntResetEEPROM
        '
        Me.bntResetEEPROM.Location = New System.Drawing.Point(287, 145)
        Me.bntResetEEPROM.Name = "bntResetEEPROM"
        Me.bntResetEEPROM.Size = New System.Drawing.Size(155, 35)
        Me.bntResetEEPROM.TabIndex = 0
        Me.bntResetEEPROM.Text = "Reset EEPROM"
        Me.bntResetEEPROM.UseVisualStyleBackColor = True
        '
        'tabHWCnfg
        '
        Me.tabHWCnfg.Controls.Add(Me.gpHWCnfg)
        Me.tabHWCnfg.Location = New System.Drawing.Point(4, 22)
        Me.tabHWCnfg.Name = "tabHWCnfg"
        Me.tabHWCnfg.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHWCnfg.Size = New System.Drawing.Size(768, 384)
        Me.tabHWCnfg.TabIndex = 10
        Me.tabHWCnfg.Text = "Output Configuration"
        Me.tabHWCnfg.UseVisualStyleBackColor = True
        '
        'gpHWCnfg
        '
        Me.gpHWCnfg.Controls.Add(Me.Button10)
        Me.gpHWCnfg.Controls.Add(Me.Button9)
        Me.gpHWCnfg.Controls.Add(Me.Button8)
        Me.gpHWCnfg.Controls.Add(Me.tlpPortHWCnfg)
        Me.gpHWCnfg.Enabled = False
        Me.gpHWCnfg.Location = New System.Drawing.Point(103, 17)
        Me.gpHWCnfg.Name = "gpHWCnfg"
        Me.gpHWCnfg.Size = New System.Drawing.Size(535, 337)
        Me.gpHWCnfg.TabIndex = 2
        Me.gpHWCnfg.TabStop = False
        Me.gpHWCnfg.Text = "Port Configuration"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(316, 272)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(93, 45)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Set All H-Bridge"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(217, 272)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(93, 45)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Set All Parallel"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(118, 272)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(93, 45)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Set All Normal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button8.UseVisualStyleBackColor = True
        '
        'tlpPortHWCnfg
        '
        Me.tlpPortHWCnfg.ColumnCount = 2
        Me.tlpPortHWCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPortHWCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort8HWCnfg, 1, 8)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort7HWCnfg, 1, 7)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort6HWCnfg, 1, 6)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort5HWCnfg, 1, 5)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort4HWCnfg, 1, 4)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort3HWCnfg, 1, 3)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort2HWCnfg, 1, 2)
        Me.tlpPortHWCnfg.Controls.Add(Me.cbPort1HWCnfg, 1, 1)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label2, 0, 8)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label13, 0, 7)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label18, 0, 6)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label19, 0, 5)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label26, 0, 4)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label27, 0, 3)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label30, 0, 2)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label31, 0, 1)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label33, 0, 0)
        Me.tlpPortHWCnfg.Controls.Add(Me.Label35, 1, 0)
        Me.tlpPortHWCnfg.Cursor = System.Windows.Forms.Cursors.Default
        Me.tlpPortHWCnfg.Location = New System.Drawing.Point(14, 19)
        Me.tlpPortHWCnfg.Name = "tlpPortHWCnfg"
        Me.tlpPortHWCnfg.RowCount = 9
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpPortHWCnfg.Size = New System.Drawing.Size(504, 236)
        Me.tlpPortHWCnfg.TabIndex = 1
        '
        'cbPort8HWCnfg
        '
        Me.cbPort8HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort8HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort8HWCnfg.FormattingEnabled = True
        Me.cbPort8HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort8HWCnfg.Location = New System.Drawing.Point(255, 211)
        Me.cbPort8HWCnfg.Name = "cbPort8HWCnfg"
        Me.cbPort8HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort8HWCnfg.TabIndex = 2
        '
        'cbPort7HWCnfg
        '
        Me.cbPort7HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort7HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort7HWCnfg.FormattingEnabled = True
        Me.cbPort7HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort7HWCnfg.Location = New System.Drawing.Point(255, 185)
        Me.cbPort7HWCnfg.Name = "cbPort7HWCnfg"
        Me.cbPort7HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort7HWCnfg.TabIndex = 2
        '
        'cbPort6HWCnfg
        '
        Me.cbPort6HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort6HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort6HWCnfg.FormattingEnabled = True
        Me.cbPort6HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort6HWCnfg.Location = New System.Drawing.Point(255, 159)
        Me.cbPort6HWCnfg.Name = "cbPort6HWCnfg"
        Me.cbPort6HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort6HWCnfg.TabIndex = 2
        '
        'cbPort5HWCnfg
        '
        Me.cbPort5HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort5HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort5HWCnfg.FormattingEnabled = True
        Me.cbPort5HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort5HWCnfg.Location = New System.Drawing.Point(255, 133)
        Me.cbPort5HWCnfg.Name = "cbPort5HWCnfg"
        Me.cbPort5HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort5HWCnfg.TabIndex = 2
        '
        'cbPort4HWCnfg
        '
        Me.cbPort4HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort4HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort4HWCnfg.FormattingEnabled = True
        Me.cbPort4HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort4HWCnfg.Location = New System.Drawing.Point(255, 107)
        Me.cbPort4HWCnfg.Name = "cbPort4HWCnfg"
        Me.cbPort4HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort4HWCnfg.TabIndex = 2
        '
        'cbPort3HWCnfg
        '
        Me.cbPort3HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort3HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort3HWCnfg.FormattingEnabled = True
        Me.cbPort3HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort3HWCnfg.Location = New System.Drawing.Point(255, 81)
        Me.cbPort3HWCnfg.Name = "cbPort3HWCnfg"
        Me.cbPort3HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort3HWCnfg.TabIndex = 2
        '
        'cbPort2HWCnfg
        '
        Me.cbPort2HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort2HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort2HWCnfg.FormattingEnabled = True
        Me.cbPort2HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort2HWCnfg.Location = New System.Drawing.Point(255, 55)
        Me.cbPort2HWCnfg.Name = "cbPort2HWCnfg"
        Me.cbPort2HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort2HWCnfg.TabIndex = 2
        '
        'cbPort1HWCnfg
        '
        Me.cbPort1HWCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPort1HWCnfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPort1HWCnfg.FormattingEnabled = True
        Me.cbPort1HWCnfg.Items.AddRange(New Object() {"Normal Operation", "Parallel Operation", "H-Bridge Operation"})
        Me.cbPort1HWCnfg.Location = New System.Drawing.Point(255, 29)
        Me.cbPort1HWCnfg.Name = "cbPort1HWCnfg"
        Me.cbPort1HWCnfg.Size = New System.Drawing.Size(246, 21)
        Me.cbPort1HWCnfg.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 28)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Port 8"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(3, 182)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(246, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Port 7"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(3, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(246, 26)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Port 6"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(3, 130)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(246, 26)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Port 5"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Location = New System.Drawing.Point(3, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(246, 26)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Port 4"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Location = New System.Drawing.Point(3, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(246, 26)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Port 3"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(3, 52)
    End Sub

End Class
