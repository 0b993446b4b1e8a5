Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label82.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label82.Location = New System.Drawing.Point(528, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(69, 27)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "Stat"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCommandB
        '
        Me.lblCommandB.AutoSize = True
        Me.lblCommandB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCommandB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCommandB.Location = New System.Drawing.Point(603, 0)
        Me.lblCommandB.Name = "lblCommandB"
        Me.lblCommandB.Size = New System.Drawing.Size(69, 27)
        Me.lblCommandB.TabIndex = 24
        Me.lblCommandB.Text = "Command"
        Me.lblCommandB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDirectB
        '
        Me.lblDirectB.AutoSize = True
        Me.lblDirectB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDirectB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDirectB.Location = New System.Drawing.Point(678, 0)
        Me.lblDirectB.Name = "lblDirectB"
        Me.lblDirectB.Size = New System.Drawing.Size(69, 27)
        Me.lblDirectB.TabIndex = 25
        Me.lblDirectB.Text = "Direction"
        Me.lblDirectB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbDir1A
        '
        Me.cbDir1A.AutoSize = True
        Me.cbDir1A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir1A.Checked = True
        Me.cbDir1A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir1A.Location = New System.Drawing.Point(300, 30)
        Me.cbDir1A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir1A.Name = "cbDir1A"
        Me.cbDir1A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir1A.TabIndex = 5
        Me.cbDir1A.UseVisualStyleBackColor = True
        '
        'cbDir1B
        '
        Me.cbDir1B.AutoSize = True
        Me.cbDir1B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir1B.Location = New System.Drawing.Point(675, 30)
        Me.cbDir1B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir1B.Name = "cbDir1B"
        Me.cbDir1B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir1B.TabIndex = 5
        Me.cbDir1B.UseVisualStyleBackColor = True
        '
        'cbDir3B
        '
        Me.cbDir3B.AutoSize = True
        Me.cbDir3B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir3B.Location = New System.Drawing.Point(675, 84)
        Me.cbDir3B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir3B.Name = "cbDir3B"
        Me.cbDir3B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir3B.TabIndex = 5
        Me.cbDir3B.UseVisualStyleBackColor = True
        '
        'cbDir3A
        '
        Me.cbDir3A.AutoSize = True
        Me.cbDir3A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir3A.Checked = True
        Me.cbDir3A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir3A.Location = New System.Drawing.Point(300, 84)
        Me.cbDir3A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir3A.Name = "cbDir3A"
        Me.cbDir3A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir3A.TabIndex = 5
        Me.cbDir3A.UseVisualStyleBackColor = True
        '
        'grpCounterCnfg
        '
        Me.grpCounterCnfg.Controls.Add(Me.tblCounterCnfg)
        Me.grpCounterCnfg.Location = New System.Drawing.Point(269, 3)
        Me.grpCounterCnfg.Name = "grpCounterCnfg"
        Me.grpCounterCnfg.Size = New System.Drawing.Size(493, 89)
        Me.grpCounterCnfg.TabIndex = 23
        Me.grpCounterCnfg.TabStop = False
        Me.grpCounterCnfg.Text = "Counter Configuration"
        Me.grpCounterCnfg.Visible = False
        '
        'tblCounterCnfg
        '
        Me.tblCounterCnfg.ColumnCount = 7
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.tblCounterCnfg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt8AOn, 1, 1)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt8AReset, 2, 1)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt7AOverFlow, 3, 0)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt7AReset, 2, 0)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt7AOn, 1, 0)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt7AOutput, 4, 0)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt8AOutput, 4, 1)
        Me.tblCounterCnfg.Controls.Add(Me.cbCnt8AOverFlow, 3, 1)
        Me.tblCounterCnfg.Controls.Add(Me.lblCnt7A, 0, 0)
        Me.tblCounterCnfg.Controls.Add(Me.lblCnt8A, 0, 1)
        Me.tblCounterCnfg.Controls.Add(Me.Label16, 5, 1)
        Me.tblCounterCnfg.Controls.Add(Me.nmCnt7ASetPoint, 6, 0)
        Me.tblCounterCnfg.Controls.Add(Me.nmCnt8ASetPoint, 6, 1)
        Me.tblCounterCnfg.Controls.Add(Me.Label15, 5, 0)
        Me.tblCounterCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCounterCnfg.Location = New System.Drawing.Point(3, 16)
        Me.tblCounterCnfg.Name = "tblCounterCnfg"
        Me.tblCounterCnfg.RowCount = 2
        Me.tblCounterCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblCounterCnfg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblCounterCnfg.Size = New System.Drawing.Size(487, 70)
        Me.tblCounterCnfg.TabIndex = 21
        '
        'cbCnt8AOn
        '
        Me.cbCnt8AOn.AutoSize = True
        Me.cbCnt8AOn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt8AOn.Location = New System.Drawing.Point(37, 38)
        Me.cbCnt8AOn.Name = "cbCnt8AOn"
        Me.cbCnt8AOn.Size = New System.Drawing.Size(46, 29)
        Me.cbCnt8AOn.TabIndex = 1
        Me.cbCnt8AOn.Text = "On"
        Me.cbCnt8AOn.UseVisualStyleBackColor = True
        '
        'cbCnt8AReset
        '
        Me.cbCnt8AReset.AutoSize = True
        Me.cbCnt8AReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt8AReset.Location = New System.Drawing.Point(89, 38)
        Me.cbCnt8AReset.Name = "cbCnt8AReset"
        Me.cbCnt8AReset.Size = New System.Drawing.Size(58, 29)
        Me.cbCnt8AReset.TabIndex = 1
        Me.cbCnt8AReset.Text = "Reset"
        Me.cbCnt8AReset.UseVisualStyleBackColor = True
        '
        'cbCnt7AOverFlow
        '
        Me.cbCnt7AOverFlow.AutoSize = True
        Me.cbCnt7AOverFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt7AOverFlow.Location = New System.Drawing.Point(153, 3)
        Me.cbCnt7AOverFlow.Name = "cbCnt7AOverFlow"
        Me.cbCnt7AOverFlow.Size = New System.Drawing.Size(78, 29)
        Me.cbCnt7AOverFlow.TabIndex = 1
        Me.cbCnt7AOverFlow.Text = "Over-Flow"
        Me.cbCnt7AOverFlow.UseVisualStyleBackColor = True
        '
        'cbCnt7AReset
        '
        Me.cbCnt7AReset.AutoSize = True
        Me.cbCnt7AReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt7AReset.Location = New System.Drawing.Point(89, 3)
        Me.cbCnt7AReset.Name = "cbCnt7AReset"
        Me.cbCnt7AReset.Size = New System.Drawing.Size(58, 29)
        Me.cbCnt7AReset.TabIndex = 1
        Me.cbCnt7AReset.Text = "Reset"
        Me.cbCnt7AReset.UseVisualStyleBackColor = True
        '
        'cbCnt7AOn
        '
        Me.cbCnt7AOn.AutoSize = True
        Me.cbCnt7AOn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt7AOn.Location = New System.Drawing.Point(37, 3)
        Me.cbCnt7AOn.Name = "cbCnt7AOn"
        Me.cbCnt7AOn.Size = New System.Drawing.Size(46, 29)
        Me.cbCnt7AOn.TabIndex = 1
        Me.cbCnt7AOn.Text = "On"
        Me.cbCnt7AOn.UseVisualStyleBackColor = True
        '
        'cbCnt7AOutput
        '
        Me.cbCnt7AOutput.AutoSize = True
        Me.cbCnt7AOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt7AOutput.Location = New System.Drawing.Point(237, 3)
        Me.cbCnt7AOutput.Name = "cbCnt7AOutput"
        Me.cbCnt7AOutput.Size = New System.Drawing.Size(80, 29)
        Me.cbCnt7AOutput.TabIndex = 1
        Me.cbCnt7AOutput.Text = "Output 3A"
        Me.cbCnt7AOutput.UseVisualStyleBackColor = True
        '
        'cbCnt8AOutput
        '
        Me.cbCnt8AOutput.AutoSize = True
        Me.cbCnt8AOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt8AOutput.Location = New System.Drawing.Point(237, 38)
        Me.cbCnt8AOutput.Name = "cbCnt8AOutput"
        Me.cbCnt8AOutput.Size = New System.Drawing.Size(80, 29)
        Me.cbCnt8AOutput.TabIndex = 1
        Me.cbCnt8AOutput.Text = "Output 4A"
        Me.cbCnt8AOutput.UseVisualStyleBackColor = True
        '
        'cbCnt8AOverFlow
        '
        Me.cbCnt8AOverFlow.AutoSize = True
        Me.cbCnt8AOverFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCnt8AOverFlow.Location = New System.Drawing.Point(153, 38)
        Me.cbCnt8AOverFlow.Name = "cbCnt8AOverFlow"
        Me.cbCnt8AOverFlow.Size = New System.Drawing.Size(78, 29)
        Me.cbCnt8AOverFlow.TabIndex = 1
        Me.cbCnt8AOverFlow.Text = "Over-Flow"
        Me.cbCnt8AOverFlow.UseVisualStyleBackColor = True
        '
        'lblCnt7A
        '
        Me.lblCnt7A.AutoSize = True
        Me.lblCnt7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCnt7A.Location = New System.Drawing.Point(3, 0)
        Me.lblCnt7A.Name = "lblCnt7A"
        Me.lblCnt7A.Size = New System.Drawing.Size(28, 35)
        Me.lblCnt7A.TabIndex = 2
        Me.lblCnt7A.Text = "7A:"
        Me.lblCnt7A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCnt8A
        '
        Me.lblCnt8A.AutoSize = True
        Me.lblCnt8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCnt8A.Location = New System.Drawing.Point(3, 35)
        Me.lblCnt8A.Name = "lblCnt8A"
        Me.lblCnt8A.Size = New System.Drawing.Size(28, 35)
        Me.lblCnt8A.TabIndex = 2
        Me.lblCnt8A.Text = "8A:"
        Me.lblCnt8A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(323, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 35)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Set Point:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nmCnt7ASetPoint
        '
        Me.nmCnt7ASetPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCnt7ASetPoint.Location = New System.Drawing.Point(395, 3)
        Me.nmCnt7ASetPoint.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nmCnt7ASetPoint.Name = "nmCnt7ASetPoint"
        Me.nmCnt7ASetPoint.Size = New System.Drawing.Size(91, 20)
        Me.nmCnt7ASetPoint.TabIndex = 3
        '
        'nmCnt8ASetPoint
        '
        Me.nmCnt8ASetPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCnt8ASetPoint.Location = New System.Drawing.Point(395, 38)
        Me.nmCnt8ASetPoint.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nmCnt8ASetPoint.Name = "nmCnt8ASetPoint"
        Me.nmCnt8ASetPoint.Size = New System.Drawing.Size(91, 20)
        Me.nmCnt8ASetPoint.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(323, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 35)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Set Point:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpInputPowerCmd
        '
        Me.grpInputPowerCmd.Controls.Add(Me.tblInputPowerCmd)
        Me.grpInputPowerCmd.Enabled = False
        Me.grpInputPowerCmd.Location = New System.Drawing.Point(6, 3)
        Me.grpInputPowerCmd.Name = "grpInputPowerCmd"
        Me.grpInputPowerCmd.Size = New System.Drawing.Size(260, 89)
        Me.grpInputPowerCmd.TabIndex = 22
        Me.grpInputPowerCmd.TabStop = False
        Me.grpInputPowerCmd.Text = "Sensor Power Control"
        Me.grpInputPowerCmd.Visible = False
        '
        'tblInputPowerCmd
        '
        Me.tblInputPowerCmd.ColumnCount = 4
        Me.tblInputPowerCmd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblInputPowerCmd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblInputPowerCmd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblInputPowerCmd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw5, 0, 1)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw6, 1, 1)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw2, 1, 0)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw1, 0, 0)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw3, 2, 0)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw4, 3, 0)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw8, 3, 1)
        Me.tblInputPowerCmd.Controls.Add(Me.cbSensPw7, 2, 1)
        Me.tblInputPowerCmd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblInputPowerCmd.Location = New System.Drawing.Point(3, 16)
        Me.tblInputPowerCmd.Name = "tblInputPowerCmd"
        Me.tblInputPowerCmd.RowCount = 2
        Me.tblInputPowerCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblInputPowerCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblInputPowerCmd.Size = New System.Drawing.Size(254, 70)
        Me.tblInputPowerCmd.TabIndex = 18
        '
        'cbSensPw5
        '
        Me.cbSensPw5.AutoSize = True
        Me.cbSensPw5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw5.Location = New System.Drawing.Point(3, 38)
        Me.cbSensPw5.Name = "cbSensPw5"
        Me.cbSensPw5.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw5.TabIndex = 1
        Me.cbSensPw5.Text = "Port 5"
        Me.cbSensPw5.UseVisualStyleBackColor = True
        '
        'cbSensPw6
        '
        Me.cbSensPw6.AutoSize = True
        Me.cbSensPw6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw6.Location = New System.Drawing.Point(66, 38)
        Me.cbSensPw6.Name = "cbSensPw6"
        Me.cbSensPw6.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw6.TabIndex = 1
        Me.cbSensPw6.Text = "Port 6"
        Me.cbSensPw6.UseVisualStyleBackColor = True
        '
        'cbSensPw2
        '
        Me.cbSensPw2.AutoSize = True
        Me.cbSensPw2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw2.Location = New System.Drawing.Point(66, 3)
        Me.cbSensPw2.Name = "cbSensPw2"
        Me.cbSensPw2.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw2.TabIndex = 1
        Me.cbSensPw2.Text = "Port 2"
        Me.cbSensPw2.UseVisualStyleBackColor = True
        '
        'cbSensPw1
        '
        Me.cbSensPw1.AutoSize = True
        Me.cbSensPw1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw1.Location = New System.Drawing.Point(3, 3)
        Me.cbSensPw1.Name = "cbSensPw1"
        Me.cbSensPw1.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw1.TabIndex = 1
        Me.cbSensPw1.Text = "Port 1"
        Me.cbSensPw1.UseVisualStyleBackColor = True
        '
        'cbSensPw3
        '
        Me.cbSensPw3.AutoSize = True
        Me.cbSensPw3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw3.Location = New System.Drawing.Point(129, 3)
        Me.cbSensPw3.Name = "cbSensPw3"
        Me.cbSensPw3.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw3.TabIndex = 1
        Me.cbSensPw3.Text = "Port 3"
        Me.cbSensPw3.UseVisualStyleBackColor = True
        '
        'cbSensPw4
        '
        Me.cbSensPw4.AutoSize = True
        Me.cbSensPw4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw4.Location = New System.Drawing.Point(192, 3)
        Me.cbSensPw4.Name = "cbSensPw4"
        Me.cbSensPw4.Size = New System.Drawing.Size(59, 29)
        Me.cbSensPw4.TabIndex = 1
        Me.cbSensPw4.Text = "Port 4"
        Me.cbSensPw4.UseVisualStyleBackColor = True
        '
        'cbSensPw8
        '
        Me.cbSensPw8.AutoSize = True
        Me.cbSensPw8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw8.Location = New System.Drawing.Point(192, 38)
        Me.cbSensPw8.Name = "cbSensPw8"
        Me.cbSensPw8.Size = New System.Drawing.Size(59, 29)
        Me.cbSensPw8.TabIndex = 1
        Me.cbSensPw8.Text = "Port 8"
        Me.cbSensPw8.UseVisualStyleBackColor = True
        '
        'cbSensPw7
        '
        Me.cbSensPw7.AutoSize = True
        Me.cbSensPw7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSensPw7.Location = New System.Drawing.Point(129, 38)
        Me.cbSensPw7.Name = "cbSensPw7"
        Me.cbSensPw7.Size = New System.Drawing.Size(57, 29)
        Me.cbSensPw7.TabIndex = 1
        Me.cbSensPw7.Text = "Port 7"
        Me.cbSensPw7.UseVisualStyleBackColor = True
        '
        'tabData
        '
        Me.tabData.Controls.Add(Me.cbTempType)
        Me.tabData.Controls.Add(Me.cbViewType)
        Me.tabData.Controls.Add(Me.TableLayoutPanel11)
        Me.tabData.Controls.Add(Me.TableLayoutPanel10)
        Me.tabData.Location = New System.Drawing.Point(4, 22)
        Me.tabData.Name = "tabData"
        Me.tabData.Size = New System.Drawing.Size(768, 384)
        Me.tabData.TabIndex = 4
        Me.tabData.Text = "Data"
        Me.tabData.UseVisualStyleBackColor = True
        '
        'cbTempType
        '
        Me.cbTempType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTempType.FormattingEnabled = True
        Me.cbTempType.Items.AddRange(New Object() {"Fahrenheit", "Celsius"})
        Me.cbTempType.Location = New System.Drawing.Point(170, 268)
        Me.cbTempType.Name = "cbTempType"
        Me.cbTempType.Size = New System.Drawing.Size(100, 21)
        Me.cbTempType.TabIndex = 4
        '
        'cbViewType
        '
        Me.cbViewType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbViewType.FormattingEnabled = True
        Me.cbViewType.Items.AddRange(New Object() {"Decimal", "Hexadecimal", "Binary"})
        Me.cbViewType.Location = New System.Drawing.Point(400, 14)
        Me.cbViewType.Name = "cbViewType"
        Me.cbViewType.Size = New System.Drawing.Size(121, 21)
        Me.cbViewType.TabIndex = 3
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2n5, 0, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.Label141, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2n1, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2n2, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2n3, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2n4, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2_CNFG1, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2_CNFG2, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2_BATT, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2_TEMP, 1, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDPLF2_CNFG3, 1, 5)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(8, 187)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 6
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(160, 125)
        Me.TableLayoutPanel11.TabIndex = 2
        '
        'lblDPLF2n5
        '
        Me.lblDPLF2n5.AutoSize = True
        Me.lblDPLF2n5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2n5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPLF2n5.Location = New System.Drawing.Point(4, 101)
        Me.lblDPLF2n5.Name = "lblDPLF2n5"
        Me.lblDPLF2n5.Size = New System.Drawing.Size(54, 23)
        Me.lblDPLF2n5.TabIndex = 4
        Me.lblDPLF2n5.Text = "CNFG3"
        Me.lblDPLF2n5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(4, 1)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(54, 19)
        Me.Label141.TabIndex = 1
        Me.Label141.Text = "DPLF2"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLF2n1
        '
        Me.lblDPLF2n1.AutoSize = True
        Me.lblDPLF2n1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2n1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPLF2n1.Location = New System.Drawing.Point(4, 21)
        Me.lblDPLF2n1.Name = "lblDPLF2n1"
        Me.lblDPLF2n1.Size = New System.Drawing.Size(54, 19)
        Me.lblDPLF2n1.TabIndex = 2
        Me.lblDPLF2n1.Text = "CNFG1"
        Me.lblDPLF2n1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDPLF2n2
        '
        Me.lblDPLF2n2.AutoSize = True
        Me.lblDPLF2n2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2n2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPLF2n2.Location = New System.Drawing.Point(4, 41)
        Me.lblDPLF2n2.Name = "lblDPLF2n2"
        Me.lblDPLF2n2.Size = New System.Drawing.Size(54, 19)
        Me.lblDPLF2n2.TabIndex = 2
        Me.lblDPLF2n2.Text = "CNFG2"
        Me.lblDPLF2n2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDPLF2n3
        '
        Me.lblDPLF2n3.AutoSize = True
        Me.lblDPLF2n3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2n3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPLF2n3.Location = New System.Drawing.Point(4, 61)
        Me.lblDPLF2n3.Name = "lblDPLF2n3"
        Me.lblDPLF2n3.Size = New System.Drawing.Size(54, 19)
        Me.lblDPLF2n3.TabIndex = 2
        Me.lblDPLF2n3.Text = "VBAT"
        Me.lblDPLF2n3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDPLF2n4
        '
        Me.lblDPLF2n4.AutoSize = True
        Me.lblDPLF2n4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2n4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPLF2n4.Location = New System.Drawing.Point(4, 81)
        Me.lblDPLF2n4.Name = "lblDPLF2n4"
        Me.lblDPLF2n4.Size = New System.Drawing.Size(54, 19)
        Me.lblDPLF2n4.TabIndex = 2
        Me.lblDPLF2n4.Text = "TEMP"
        Me.lblDPLF2n4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDPLF2_CNFG1
        '
        Me.lblDPLF2_CNFG1.AutoSize = True
        Me.lblDPLF2_CNFG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2_CNFG1.Location = New System.Drawing.Point(65, 21)
        Me.lblDPLF2_CNFG1.Name = "lblDPLF2_CNFG1"
        Me.lblDPLF2_CNFG1.Size = New System.Drawing.Size(91, 19)
        Me.lblDPLF2_CNFG1.TabIndex = 3
        Me.lblDPLF2_CNFG1.Text = "0"
        Me.lblDPLF2_CNFG1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPLF2_CNFG2
        '
        Me.lblDPLF2_CNFG2.AutoSize = True
        Me.lblDPLF2_CNFG2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2_CNFG2.Location = New System.Drawing.Point(65, 41)
        Me.lblDPLF2_CNFG2.Name = "lblDPLF2_CNFG2"
        Me.lblDPLF2_CNFG2.Size = New System.Drawing.Size(91, 19)
        Me.lblDPLF2_CNFG2.TabIndex = 3
        Me.lblDPLF2_CNFG2.Text = "0"
        Me.lblDPLF2_CNFG2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPLF2_BATT
        '
        Me.lblDPLF2_BATT.AutoSize = True
        Me.lblDPLF2_BATT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2_BATT.Location = New System.Drawing.Point(65, 61)
        Me.lblDPLF2_BATT.Name = "lblDPLF2_BATT"
        Me.lblDPLF2_BATT.Size = New System.Drawing.Size(91, 19)
        Me.lblDPLF2_BATT.TabIndex = 3
        Me.lblDPLF2_BATT.Text = "0"
        Me.lblDPLF2_BATT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPLF2_TEMP
        '
        Me.lblDPLF2_TEMP.AutoSize = True
        Me.lblDPLF2_TEMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2_TEMP.Location = New System.Drawing.Point(65, 81)
        Me.lblDPLF2_TEMP.Name = "lblDPLF2_TEMP"
        Me.lblDPLF2_TEMP.Size = New System.Drawing.Size(91, 19)
        Me.lblDPLF2_TEMP.TabIndex = 3
        Me.lblDPLF2_TEMP.Text = "0"
        Me.lblDPLF2_TEMP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPLF2_CNFG3
        '
        Me.lblDPLF2_CNFG3.AutoSize = True
        Me.lblDPLF2_CNFG3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLF2_CNFG3.Location = New System.Drawing.Point(65, 101)
        Me.lblDPLF2_CNFG3.Name = "lblDPLF2_CNFG3"
        Me.lblDPLF2_CNFG3.Size = New System.Drawing.Size(91, 23)
        Me.lblDPLF2_CNFG3.TabIndex = 3
        Me.lblDPLF2_CNFG3.Text = "0"
        Me.lblDPLF2_CNFG3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 9
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFSC, 1, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Label93, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label94, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label95, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label96, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label97, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label98, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label99, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Label100, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Label101, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd4, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd3, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd2, 5, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd1, 7, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd5, 7, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd7, 5, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd12, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd11, 3, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd10, 5, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd9, 7, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd13, 7, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd14, 5, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd15, 3, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd16, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd20, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd24, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd28, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd27, 3, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd23, 3, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd19, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd18, 5, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd17, 7, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd21, 7, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd22, 5, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd26, 5, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFd25, 7, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFb6, 3, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDPLFb8, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label109, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label102, 8, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label108, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label103, 7, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label107, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label104, 6, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label106, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label105, 5, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(8, 17)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 9
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(338, 164)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'lblDPLFSC
        '
        Me.lblDPLFSC.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFSC, 8)
        Me.lblDPLFSC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFSC.Location = New System.Drawing.Point(65, 145)
        Me.lblDPLFSC.Name = "lblDPLFSC"
        Me.lblDPLFSC.Size = New System.Drawing.Size(269, 18)
        Me.lblDPLFSC.TabIndex = 1
        Me.lblDPLFSC.Text = "SAVECNFG"
        Me.lblDPLFSC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(4, 19)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(54, 17)
        Me.Label93.TabIndex = 2
        Me.Label93.Text = "Byte 1"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(4, 37)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(54, 17)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "Byte 2"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(4, 55)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(54, 17)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "Byte 3"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(4, 73)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(54, 17)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Byte 4"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(4, 91)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(54, 17)
        Me.Label97.TabIndex = 2
        Me.Label97.Text = "Byte 5"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(4, 109)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(54, 17)
        Me.Label98.TabIndex = 2
        Me.Label98.Text = "Byte 6"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(4, 127)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(54, 17)
        Me.Label99.TabIndex = 2
        Me.Label99.Text = "Byte 7"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(4, 145)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(54, 18)
        Me.Label100.TabIndex = 2
        Me.Label100.Text = "Byte 8"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(4, 1)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(54, 17)
        Me.Label101.TabIndex = 3
        Me.Label101.Text = "DPLF1"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd4
        '
        Me.lblDPLFd4.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd4, 2)
        Me.lblDPLFd4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd4.Location = New System.Drawing.Point(65, 19)
        Me.lblDPLFd4.Name = "lblDPLFd4"
        Me.lblDPLFd4.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd4.TabIndex = 5
        Me.lblDPLFd4.Text = "d4"
        Me.lblDPLFd4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd3
        '
        Me.lblDPLFd3.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd3, 2)
        Me.lblDPLFd3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd3.Location = New System.Drawing.Point(133, 19)
        Me.lblDPLFd3.Name = "lblDPLFd3"
        Me.lblDPLFd3.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd3.TabIndex = 5
        Me.lblDPLFd3.Text = "d3"
        Me.lblDPLFd3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd2
        '
        Me.lblDPLFd2.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd2, 2)
        Me.lblDPLFd2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd2.Location = New System.Drawing.Point(201, 19)
        Me.lblDPLFd2.Name = "lblDPLFd2"
        Me.lblDPLFd2.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd2.TabIndex = 5
        Me.lblDPLFd2.Text = "d2"
        Me.lblDPLFd2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd1
        '
        Me.lblDPLFd1.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd1, 2)
        Me.lblDPLFd1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd1.Location = New System.Drawing.Point(269, 19)
        Me.lblDPLFd1.Name = "lblDPLFd1"
        Me.lblDPLFd1.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd1.TabIndex = 5
        Me.lblDPLFd1.Text = "d1"
        Me.lblDPLFd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd5
        '
        Me.lblDPLFd5.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd5, 2)
        Me.lblDPLFd5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd5.Location = New System.Drawing.Point(269, 37)
        Me.lblDPLFd5.Name = "lblDPLFd5"
        Me.lblDPLFd5.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd5.TabIndex = 5
        Me.lblDPLFd5.Text = "d5"
        Me.lblDPLFd5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd7
        '
        Me.lblDPLFd7.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd7, 2)
        Me.lblDPLFd7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd7.Location = New System.Drawing.Point(201, 37)
        Me.lblDPLFd7.Name = "lblDPLFd7"
        Me.lblDPLFd7.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd7.TabIndex = 5
        Me.lblDPLFd7.Text = "d6"
        Me.lblDPLFd7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd12
        '
        Me.lblDPLFd12.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd12, 2)
        Me.lblDPLFd12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd12.Location = New System.Drawing.Point(65, 55)
        Me.lblDPLFd12.Name = "lblDPLFd12"
        Me.lblDPLFd12.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd12.TabIndex = 5
        Me.lblDPLFd12.Text = "d12"
        Me.lblDPLFd12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd11
        '
        Me.lblDPLFd11.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd11, 2)
        Me.lblDPLFd11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd11.Location = New System.Drawing.Point(133, 55)
        Me.lblDPLFd11.Name = "lblDPLFd11"
        Me.lblDPLFd11.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd11.TabIndex = 5
        Me.lblDPLFd11.Text = "d11"
        Me.lblDPLFd11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd10
        '
        Me.lblDPLFd10.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd10, 2)
        Me.lblDPLFd10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd10.Location = New System.Drawing.Point(201, 55)
        Me.lblDPLFd10.Name = "lblDPLFd10"
        Me.lblDPLFd10.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd10.TabIndex = 5
        Me.lblDPLFd10.Text = "d10"
        Me.lblDPLFd10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd9
        '
        Me.lblDPLFd9.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd9, 2)
        Me.lblDPLFd9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd9.Location = New System.Drawing.Point(269, 55)
        Me.lblDPLFd9.Name = "lblDPLFd9"
        Me.lblDPLFd9.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd9.TabIndex = 5
        Me.lblDPLFd9.Text = "d9"
        Me.lblDPLFd9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd13
        '
        Me.lblDPLFd13.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd13, 2)
        Me.lblDPLFd13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd13.Location = New System.Drawing.Point(269, 73)
        Me.lblDPLFd13.Name = "lblDPLFd13"
        Me.lblDPLFd13.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd13.TabIndex = 5
        Me.lblDPLFd13.Text = "d13"
        Me.lblDPLFd13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd14
        '
        Me.lblDPLFd14.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd14, 2)
        Me.lblDPLFd14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd14.Location = New System.Drawing.Point(201, 73)
        Me.lblDPLFd14.Name = "lblDPLFd14"
        Me.lblDPLFd14.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd14.TabIndex = 5
        Me.lblDPLFd14.Text = "d14"
        Me.lblDPLFd14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd15
        '
        Me.lblDPLFd15.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd15, 2)
        Me.lblDPLFd15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd15.Location = New System.Drawing.Point(133, 73)
        Me.lblDPLFd15.Name = "lblDPLFd15"
        Me.lblDPLFd15.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd15.TabIndex = 5
        Me.lblDPLFd15.Text = "d15"
        Me.lblDPLFd15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd16
        '
        Me.lblDPLFd16.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd16, 2)
        Me.lblDPLFd16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd16.Location = New System.Drawing.Point(65, 73)
        Me.lblDPLFd16.Name = "lblDPLFd16"
        Me.lblDPLFd16.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd16.TabIndex = 5
        Me.lblDPLFd16.Text = "d16"
        Me.lblDPLFd16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd20
        '
        Me.lblDPLFd20.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd20, 2)
        Me.lblDPLFd20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd20.Location = New System.Drawing.Point(65, 91)
        Me.lblDPLFd20.Name = "lblDPLFd20"
        Me.lblDPLFd20.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd20.TabIndex = 5
        Me.lblDPLFd20.Text = "d20"
        Me.lblDPLFd20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd24
        '
        Me.lblDPLFd24.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd24, 2)
        Me.lblDPLFd24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd24.Location = New System.Drawing.Point(65, 109)
        Me.lblDPLFd24.Name = "lblDPLFd24"
        Me.lblDPLFd24.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd24.TabIndex = 5
        Me.lblDPLFd24.Text = "d24"
        Me.lblDPLFd24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd28
        '
        Me.lblDPLFd28.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd28, 2)
        Me.lblDPLFd28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd28.Location = New System.Drawing.Point(65, 127)
        Me.lblDPLFd28.Name = "lblDPLFd28"
        Me.lblDPLFd28.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd28.TabIndex = 5
        Me.lblDPLFd28.Text = "d28"
        Me.lblDPLFd28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd27
        '
        Me.lblDPLFd27.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd27, 2)
        Me.lblDPLFd27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd27.Location = New System.Drawing.Point(133, 127)
        Me.lblDPLFd27.Name = "lblDPLFd27"
        Me.lblDPLFd27.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd27.TabIndex = 5
        Me.lblDPLFd27.Text = "d27"
        Me.lblDPLFd27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd23
        '
        Me.lblDPLFd23.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd23, 2)
        Me.lblDPLFd23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd23.Location = New System.Drawing.Point(133, 109)
        Me.lblDPLFd23.Name = "lblDPLFd23"
        Me.lblDPLFd23.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd23.TabIndex = 5
        Me.lblDPLFd23.Text = "d23"
        Me.lblDPLFd23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd19
        '
        Me.lblDPLFd19.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd19, 2)
        Me.lblDPLFd19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd19.Location = New System.Drawing.Point(133, 91)
        Me.lblDPLFd19.Name = "lblDPLFd19"
        Me.lblDPLFd19.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd19.TabIndex = 5
        Me.lblDPLFd19.Text = "d19"
        Me.lblDPLFd19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd18
        '
        Me.lblDPLFd18.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd18, 2)
        Me.lblDPLFd18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd18.Location = New System.Drawing.Point(201, 91)
        Me.lblDPLFd18.Name = "lblDPLFd18"
        Me.lblDPLFd18.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd18.TabIndex = 5
        Me.lblDPLFd18.Text = "d18"
        Me.lblDPLFd18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd17
        '
        Me.lblDPLFd17.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd17, 2)
        Me.lblDPLFd17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd17.Location = New System.Drawing.Point(269, 91)
        Me.lblDPLFd17.Name = "lblDPLFd17"
        Me.lblDPLFd17.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd17.TabIndex = 5
        Me.lblDPLFd17.Text = "d17"
        Me.lblDPLFd17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd21
        '
        Me.lblDPLFd21.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd21, 2)
        Me.lblDPLFd21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd21.Location = New System.Drawing.Point(269, 109)
        Me.lblDPLFd21.Name = "lblDPLFd21"
        Me.lblDPLFd21.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd21.TabIndex = 5
        Me.lblDPLFd21.Text = "d21"
        Me.lblDPLFd21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd22
        '
        Me.lblDPLFd22.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd22, 2)
        Me.lblDPLFd22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd22.Location = New System.Drawing.Point(201, 109)
        Me.lblDPLFd22.Name = "lblDPLFd22"
        Me.lblDPLFd22.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd22.TabIndex = 5
        Me.lblDPLFd22.Text = "d22"
        Me.lblDPLFd22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd26
        '
        Me.lblDPLFd26.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd26, 2)
        Me.lblDPLFd26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd26.Location = New System.Drawing.Point(201, 127)
        Me.lblDPLFd26.Name = "lblDPLFd26"
        Me.lblDPLFd26.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFd26.TabIndex = 5
        Me.lblDPLFd26.Text = "d26"
        Me.lblDPLFd26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFd25
        '
        Me.lblDPLFd25.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFd25, 2)
        Me.lblDPLFd25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFd25.Location = New System.Drawing.Point(269, 127)
        Me.lblDPLFd25.Name = "lblDPLFd25"
        Me.lblDPLFd25.Size = New System.Drawing.Size(65, 17)
        Me.lblDPLFd25.TabIndex = 5
        Me.lblDPLFd25.Text = "d25"
        Me.lblDPLFd25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFb6
        '
        Me.lblDPLFb6.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFb6, 2)
        Me.lblDPLFb6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFb6.Location = New System.Drawing.Point(133, 37)
        Me.lblDPLFb6.Name = "lblDPLFb6"
        Me.lblDPLFb6.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFb6.TabIndex = 5
        Me.lblDPLFb6.Text = "d7"
        Me.lblDPLFb6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPLFb8
        '
        Me.lblDPLFb8.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblDPLFb8, 2)
        Me.lblDPLFb8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDPLFb8.Location = New System.Drawing.Point(65, 37)
        Me.lblDPLFb8.Name = "lblDPLFb8"
        Me.lblDPLFb8.Size = New System.Drawing.Size(61, 17)
        Me.lblDPLFb8.TabIndex = 5
        Me.lblDPLFb8.Text = "d8"
        Me.lblDPLFb8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(65, 1)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(27, 17)
        Me.Label109.TabIndex = 4
        Me.Label109.Text = "8"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(303, 1)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(31, 17)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "1"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(99, 1)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(27, 17)
        Me.Label108.TabIndex = 4
        Me.Label108.Text = "7"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(269, 1)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(27, 17)
        Me.Label103.TabIndex = 4
        Me.Label103.Text = "2"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(133, 1)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(27, 17)
        Me.Label107.TabIndex = 4
        Me.Label107.Text = "6"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
