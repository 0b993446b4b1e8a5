Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'bCnfg2B
        '
        Me.bCnfg2B.Text = "Configure"
        Me.bCnfg2B.UseVisualStyleBackColor = True
        '
        'lblMode2B
        '
        Me.lblMode2B.AutoSize = True
        Me.lblMode2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode2B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode2B.Location = New System.Drawing.Point(380, 58)
        Me.lblMode2B.Name = "lblMode2B"
        Me.lblMode2B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode2B.TabIndex = 0
        Me.lblMode2B.Text = "Mode 2B"
        Me.lblMode2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg2A
        '
        Me.bCnfg2A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg2A.Location = New System.Drawing.Point(164, 61)
        Me.bCnfg2A.Name = "bCnfg2A"
        Me.bCnfg2A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg2A.TabIndex = 1
        Me.bCnfg2A.Text = "Configure"
        Me.bCnfg2A.UseVisualStyleBackColor = True
        '
        'lblMode2A
        '
        Me.lblMode2A.AutoSize = True
        Me.lblMode2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode2A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode2A.Location = New System.Drawing.Point(3, 58)
        Me.lblMode2A.Name = "lblMode2A"
        Me.lblMode2A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode2A.TabIndex = 0
        Me.lblMode2A.Text = "Mode 2A"
        Me.lblMode2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode1A
        '
        Me.lblMode1A.AutoSize = True
        Me.lblMode1A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode1A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode1A.Location = New System.Drawing.Point(3, 29)
        Me.lblMode1A.Name = "lblMode1A"
        Me.lblMode1A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode1A.TabIndex = 0
        Me.lblMode1A.Text = "Mode 1A"
        Me.lblMode1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg1A
        '
        Me.bCnfg1A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg1A.Location = New System.Drawing.Point(164, 32)
        Me.bCnfg1A.Name = "bCnfg1A"
        Me.bCnfg1A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg1A.TabIndex = 1
        Me.bCnfg1A.Text = "Configure"
        Me.bCnfg1A.UseVisualStyleBackColor = True
        '
        'lblMode1B
        '
        Me.lblMode1B.AutoSize = True
        Me.lblMode1B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode1B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode1B.Location = New System.Drawing.Point(380, 29)
        Me.lblMode1B.Name = "lblMode1B"
        Me.lblMode1B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode1B.TabIndex = 0
        Me.lblMode1B.Text = "Mode 1B"
        Me.lblMode1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg1B
        '
        Me.bCnfg1B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg1B.Location = New System.Drawing.Point(541, 32)
        Me.bCnfg1B.Name = "bCnfg1B"
        Me.bCnfg1B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg1B.TabIndex = 1
        Me.bCnfg1B.Text = "Configure"
        Me.bCnfg1B.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label88.Location = New System.Drawing.Point(3, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(155, 29)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Name"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label89.Location = New System.Drawing.Point(380, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(155, 29)
        Me.Label89.TabIndex = 0
        Me.Label89.Text = "Name"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label90.Location = New System.Drawing.Point(164, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(210, 29)
        Me.Label90.TabIndex = 0
        Me.Label90.Text = "Mode"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label91.Location = New System.Drawing.Point(541, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(212, 29)
        Me.Label91.TabIndex = 0
        Me.Label91.Text = "Mode"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabConfig)
        Me.TabControl1.Controls.Add(Me.tabPorts)
        Me.TabControl1.Controls.Add(Me.tabData)
        Me.TabControl1.Controls.Add(Me.tabCANopen)
        Me.TabControl1.Controls.Add(Me.tabTxRates)
        Me.TabControl1.Controls.Add(Me.tabSourceAddress)
        Me.TabControl1.Controls.Add(Me.tabMisc)
        Me.TabControl1.Controls.Add(Me.tabHWCnfg)
        Me.TabControl1.Controls.Add(Me.tabSPCnfg)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(8, 183)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 410)
        Me.TabControl1.TabIndex = 9
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.GroupBox7)
        Me.tabConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(768, 384)
        Me.tabConfig.TabIndex = 0
        Me.tabConfig.Text = "Configuration"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox7.Controls.Add(Me.tblConfig)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(762, 378)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'tabPorts
        '
        Me.tabPorts.Controls.Add(Me.GroupBox6)
        Me.tabPorts.Controls.Add(Me.grpCounterCnfg)
        Me.tabPorts.Controls.Add(Me.grpInputPowerCmd)
        Me.tabPorts.Location = New System.Drawing.Point(4, 22)
        Me.tabPorts.Name = "tabPorts"
        Me.tabPorts.Size = New System.Drawing.Size(768, 384)
        Me.tabPorts.TabIndex = 7
        Me.tabPorts.Text = "Inputs & Outputs"
        Me.tabPorts.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.tblPorts)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 92)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(756, 263)
        Me.GroupBox6.TabIndex = 24
        Me.GroupBox6.TabStop = False
        '
        'tblPorts
        '
        Me.tblPorts.ColumnCount = 10
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblPorts.Controls.Add(Me.lblDirectA, 4, 0)
        Me.tblPorts.Controls.Add(Me.lblCommandA, 3, 0)
        Me.tblPorts.Controls.Add(Me.lblPinStat, 2, 0)
        Me.tblPorts.Controls.Add(Me.lblPinName, 0, 0)
        Me.tblPorts.Controls.Add(Me.lblPin7A, 0, 7)
        Me.tblPorts.Controls.Add(Me.lblPin6A, 0, 6)
        Me.tblPorts.Controls.Add(Me.lblPin5A, 0, 5)
        Me.tblPorts.Controls.Add(Me.lblPin4A, 0, 4)
        Me.tblPorts.Controls.Add(Me.lblPin3A, 0, 3)
        Me.tblPorts.Controls.Add(Me.lblPin2A, 0, 2)
        Me.tblPorts.Controls.Add(Me.lblPin1A, 0, 1)
        Me.tblPorts.Controls.Add(Me.cbDir2B, 9, 2)
        Me.tblPorts.Controls.Add(Me.cbDir4B, 9, 4)
        Me.tblPorts.Controls.Add(Me.cbDir5B, 9, 5)
        Me.tblPorts.Controls.Add(Me.cbDir6B, 9, 6)
        Me.tblPorts.Controls.Add(Me.cbDir7B, 9, 7)
        Me.tblPorts.Controls.Add(Me.cbDir8B, 9, 8)
        Me.tblPorts.Controls.Add(Me.nmCmd1B, 8, 1)
        Me.tblPorts.Controls.Add(Me.nmCmd2B, 8, 2)
        Me.tblPorts.Controls.Add(Me.nmCmd3B, 8, 3)
        Me.tblPorts.Controls.Add(Me.nmCmd4B, 8, 4)
        Me.tblPorts.Controls.Add(Me.nmCmd5B, 8, 5)
        Me.tblPorts.Controls.Add(Me.nmCmd6B, 8, 6)
        Me.tblPorts.Controls.Add(Me.nmCmd7B, 8, 7)
        Me.tblPorts.Controls.Add(Me.nmCmd8B, 8, 8)
        Me.tblPorts.Controls.Add(Me.lblStat1B, 7, 1)
        Me.tblPorts.Controls.Add(Me.lblStat2B, 7, 2)
        Me.tblPorts.Controls.Add(Me.lblStat3B, 7, 3)
        Me.tblPorts.Controls.Add(Me.lblStat4B, 7, 4)
        Me.tblPorts.Controls.Add(Me.lblStat5B, 7, 5)
        Me.tblPorts.Controls.Add(Me.lblStat6B, 7, 6)
        Me.tblPorts.Controls.Add(Me.lblStat7B, 7, 7)
        Me.tblPorts.Controls.Add(Me.lblStat8B, 7, 8)
        Me.tblPorts.Controls.Add(Me.lblPin1B, 5, 1)
        Me.tblPorts.Controls.Add(Me.lblPin2B, 5, 2)
        Me.tblPorts.Controls.Add(Me.lblPin3B, 5, 3)
        Me.tblPorts.Controls.Add(Me.lblPin4B, 5, 4)
        Me.tblPorts.Controls.Add(Me.lblPin5B, 5, 5)
        Me.tblPorts.Controls.Add(Me.lblPin6B, 5, 6)
        Me.tblPorts.Controls.Add(Me.lblPin7B, 5, 7)
        Me.tblPorts.Controls.Add(Me.lblPin8B, 5, 8)
        Me.tblPorts.Controls.Add(Me.cbDir2A, 4, 2)
        Me.tblPorts.Controls.Add(Me.cbDir4A, 4, 4)
        Me.tblPorts.Controls.Add(Me.cbDir5A, 4, 5)
        Me.tblPorts.Controls.Add(Me.cbDir6A, 4, 6)
        Me.tblPorts.Controls.Add(Me.cbDir7A, 4, 7)
        Me.tblPorts.Controls.Add(Me.cbDir8A, 4, 8)
        Me.tblPorts.Controls.Add(Me.nmCmd1A, 3, 1)
        Me.tblPorts.Controls.Add(Me.nmCmd2A, 3, 2)
        Me.tblPorts.Controls.Add(Me.nmCmd3A, 3, 3)
        Me.tblPorts.Controls.Add(Me.nmCmd4A, 3, 4)
        Me.tblPorts.Controls.Add(Me.nmCmd5A, 3, 5)
        Me.tblPorts.Controls.Add(Me.nmCmd6A, 3, 6)
        Me.tblPorts.Controls.Add(Me.nmCmd7A, 3, 7)
        Me.tblPorts.Controls.Add(Me.nmCmd8A, 3, 8)
        Me.tblPorts.Controls.Add(Me.lblStat1A, 2, 1)
        Me.tblPorts.Controls.Add(Me.lblStat2A, 2, 2)
        Me.tblPorts.Controls.Add(Me.lblStat3A, 2, 3)
        Me.tblPorts.Controls.Add(Me.lblStat4A, 2, 4)
        Me.tblPorts.Controls.Add(Me.lblStat5A, 2, 5)
        Me.tblPorts.Controls.Add(Me.lblStat6A, 2, 6)
        Me.tblPorts.Controls.Add(Me.lblStat7A, 2, 7)
        Me.tblPorts.Controls.Add(Me.lblStat8A, 2, 8)
        Me.tblPorts.Controls.Add(Me.lblValue1A, 1, 1)
        Me.tblPorts.Controls.Add(Me.lblValue2A, 1, 2)
        Me.tblPorts.Controls.Add(Me.lblValue3A, 1, 3)
        Me.tblPorts.Controls.Add(Me.lblValue4A, 1, 4)
        Me.tblPorts.Controls.Add(Me.lblValue5A, 1, 5)
        Me.tblPorts.Controls.Add(Me.lblValue6A, 1, 6)
        Me.tblPorts.Controls.Add(Me.lblValue7A, 1, 7)
        Me.tblPorts.Controls.Add(Me.lblValue1B, 6, 1)
        Me.tblPorts.Controls.Add(Me.lblValue2B, 6, 2)
        Me.tblPorts.Controls.Add(Me.lblValue3B, 6, 3)
        Me.tblPorts.Controls.Add(Me.lblValue4B, 6, 4)
        Me.tblPorts.Controls.Add(Me.lblValue5B, 6, 5)
        Me.tblPorts.Controls.Add(Me.lblValue6B, 6, 6)
        Me.tblPorts.Controls.Add(Me.lblValue7B, 6, 7)
        Me.tblPorts.Controls.Add(Me.lblValue8A, 1, 8)
        Me.tblPorts.Controls.Add(Me.lblPin8A, 0, 8)
        Me.tblPorts.Controls.Add(Me.lblValue8B, 6, 8)
        Me.tblPorts.Controls.Add(Me.lblPinValue, 1, 0)
        Me.tblPorts.Controls.Add(Me.Label80, 5, 0)
        Me.tblPorts.Controls.Add(Me.Label81, 6, 0)
        Me.tblPorts.Controls.Add(Me.Label82, 7, 0)
        Me.tblPorts.Controls.Add(Me.lblCommandB, 8, 0)
        Me.tblPorts.Controls.Add(Me.lblDirectB, 9, 0)
        Me.tblPorts.Controls.Add(Me.cbDir1A, 4, 1)
        Me.tblPorts.Controls.Add(Me.cbDir1B, 9, 1)
        Me.tblPorts.Controls.Add(Me.cbDir3B, 9, 3)
        Me.tblPorts.Controls.Add(Me.cbDir3A, 4, 3)
        Me.tblPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblPorts.Enabled = False
        Me.tblPorts.Location = New System.Drawing.Point(3, 16)
        Me.tblPorts.Name = "tblPorts"
        Me.tblPorts.RowCount = 9
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblPorts.Size = New System.Drawing.Size(750, 244)
        Me.tblPorts.TabIndex = 2
        '
        'lblDirectA
        '
        Me.lblDirectA.AutoSize = True
        Me.lblDirectA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDirectA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDirectA.Location = New System.Drawing.Point(303, 0)
        Me.lblDirectA.Name = "lblDirectA"
        Me.lblDirectA.Size = New System.Drawing.Size(69, 27)
        Me.lblDirectA.TabIndex = 25
        Me.lblDirectA.Text = "Direction"
        Me.lblDirectA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCommandA
        '
        Me.lblCommandA.AutoSize = True
        Me.lblCommandA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCommandA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCommandA.Location = New System.Drawing.Point(228, 0)
        Me.lblCommandA.Name = "lblCommandA"
        Me.lblCommandA.Size = New System.Drawing.Size(69, 27)
        Me.lblCommandA.TabIndex = 24
        Me.lblCommandA.Text = "Command"
        Me.lblCommandA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPinStat
        '
        Me.lblPinStat.AutoSize = True
        Me.lblPinStat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPinStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPinStat.Location = New System.Drawing.Point(153, 0)
        Me.lblPinStat.Name = "lblPinStat"
        Me.lblPinStat.Size = New System.Drawing.Size(69, 27)
        Me.lblPinStat.TabIndex = 22
        Me.lblPinStat.Text = "Stat"
        Me.lblPinStat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPinName
        '
        Me.lblPinName.AutoSize = True
        Me.lblPinName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPinName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPinName.Location = New System.Drawing.Point(3, 0)
        Me.lblPinName.Name = "lblPinName"
        Me.lblPinName.Size = New System.Drawing.Size(69, 27)
        Me.lblPinName.TabIndex = 12
        Me.lblPinName.Text = "Name"
        Me.lblPinName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin7A
        '
        Me.lblPin7A.AutoSize = True
        Me.lblPin7A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin7A.Location = New System.Drawing.Point(3, 189)
        Me.lblPin7A.Name = "lblPin7A"
        Me.lblPin7A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin7A.TabIndex = 0
        Me.lblPin7A.Text = "Pin 7A"
        Me.lblPin7A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin6A
        '
        Me.lblPin6A.AutoSize = True
        Me.lblPin6A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin6A.Location = New System.Drawing.Point(3, 162)
        Me.lblPin6A.Name = "lblPin6A"
        Me.lblPin6A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin6A.TabIndex = 0
        Me.lblPin6A.Text = "Pin 6A"
        Me.lblPin6A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin5A
        '
        Me.lblPin5A.AutoSize = True
        Me.lblPin5A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin5A.Location = New System.Drawing.Point(3, 135)
        Me.lblPin5A.Name = "lblPin5A"
        Me.lblPin5A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin5A.TabIndex = 0
        Me.lblPin5A.Text = "Pin 5A"
        Me.lblPin5A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin4A
        '
        Me.lblPin4A.AutoSize = True
        Me.lblPin4A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin4A.Location = New System.Drawing.Point(3, 108)
        Me.lblPin4A.Name = "lblPin4A"
        Me.lblPin4A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin4A.TabIndex = 0
        Me.lblPin4A.Text = "Pin 4A"
        Me.lblPin4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin3A
        '
        Me.lblPin3A.AutoSize = True
        Me.lblPin3A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin3A.Location = New System.Drawing.Point(3, 81)
        Me.lblPin3A.Name = "lblPin3A"
        Me.lblPin3A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin3A.TabIndex = 0
        Me.lblPin3A.Text = "Pin 3A"
        Me.lblPin3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin2A
        '
        Me.lblPin2A.AutoSize = True
        Me.lblPin2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin2A.Location = New System.Drawing.Point(3, 54)
        Me.lblPin2A.Name = "lblPin2A"
        Me.lblPin2A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin2A.TabIndex = 0
        Me.lblPin2A.Text = "Pin 2A"
        Me.lblPin2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin1A
        '
        Me.lblPin1A.AutoSize = True
        Me.lblPin1A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin1A.Location = New System.Drawing.Point(3, 27)
        Me.lblPin1A.Name = "lblPin1A"
        Me.lblPin1A.Size = New System.Drawing.Size(69, 27)
        Me.lblPin1A.TabIndex = 0
        Me.lblPin1A.Text = "Pin 1A"
        Me.lblPin1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbDir2B
        '
        Me.cbDir2B.AutoSize = True
        Me.cbDir2B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir2B.Location = New System.Drawing.Point(675, 57)
        Me.cbDir2B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir2B.Name = "cbDir2B"
        Me.cbDir2B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir2B.TabIndex = 5
        Me.cbDir2B.UseVisualStyleBackColor = True
        '
        'cbDir4B
        '
        Me.cbDir4B.AutoSize = True
        Me.cbDir4B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir4B.Location = New System.Drawing.Point(675, 111)
        Me.cbDir4B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir4B.Name = "cbDir4B"
        Me.cbDir4B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir4B.TabIndex = 5
        Me.cbDir4B.UseVisualStyleBackColor = True
        '
        'cbDir5B
        '
        Me.cbDir5B.AutoSize = True
        Me.cbDir5B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir5B.Location = New System.Drawing.Point(675, 138)
        Me.cbDir5B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir5B.Name = "cbDir5B"
        Me.cbDir5B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir5B.TabIndex = 5
        Me.cbDir5B.UseVisualStyleBackColor = True
        '
        'cbDir6B
        '
        Me.cbDir6B.AutoSize = True
        Me.cbDir6B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir6B.Location = New System.Drawing.Point(675, 165)
        Me.cbDir6B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir6B.Name = "cbDir6B"
        Me.cbDir6B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir6B.TabIndex = 5
        Me.cbDir6B.UseVisualStyleBackColor = True
        '
        'cbDir7B
        '
        Me.cbDir7B.AutoSize = True
        Me.cbDir7B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir7B.Location = New System.Drawing.Point(675, 192)
        Me.cbDir7B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir7B.Name = "cbDir7B"
        Me.cbDir7B.Size = New System.Drawing.Size(72, 21)
        Me.cbDir7B.TabIndex = 5
        Me.cbDir7B.UseVisualStyleBackColor = True
        '
        'cbDir8B
        '
        Me.cbDir8B.AutoSize = True
        Me.cbDir8B.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir8B.Location = New System.Drawing.Point(675, 219)
        Me.cbDir8B.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir8B.Name = "cbDir8B"
        Me.cbDir8B.Size = New System.Drawing.Size(72, 22)
        Me.cbDir8B.TabIndex = 5
        Me.cbDir8B.UseVisualStyleBackColor = True
        '
        'nmCmd1B
        '
        Me.nmCmd1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd1B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd1B.Location = New System.Drawing.Point(603, 30)
        Me.nmCmd1B.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd1B.Name = "nmCmd1B"
        Me.nmCmd1B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd1B.TabIndex = 3
        '
        'nmCmd2B
        '
        Me.nmCmd2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd2B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd2B.Location = New System.Drawing.Point(603, 57)
        Me.nmCmd2B.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd2B.Name = "nmCmd2B"
        Me.nmCmd2B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd2B.TabIndex = 3
        '
        'nmCmd3B
        '
        Me.nmCmd3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd3B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd3B.Location = New System.Drawing.Point(603, 84)
        Me.nmCmd3B.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd3B.Name = "nmCmd3B"
        Me.nmCmd3B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd3B.TabIndex = 3
        '
        'nmCmd4B
        '
        Me.nmCmd4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd4B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd4B.Location = New System.Drawing.Point(603, 111)
        Me.nmCmd4B.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd4B.Name = "nmCmd4B"
        Me.nmCmd4B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd4B.TabIndex = 3
        '
        'nmCmd5B
        '
        Me.nmCmd5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd5B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd5B.Location = New System.Drawing.Point(603, 138)
        Me.nmCmd5B.Name = "nmCmd5B"
        Me.nmCmd5B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd5B.TabIndex = 3
        '
        'nmCmd6B
        '
        Me.nmCmd6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd6B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd6B.Location = New System.Drawing.Point(603, 165)
        Me.nmCmd6B.Name = "nmCmd6B"
        Me.nmCmd6B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd6B.TabIndex = 3
        '
        'nmCmd7B
        '
        Me.nmCmd7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd7B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd7B.Location = New System.Drawing.Point(603, 192)
        Me.nmCmd7B.Name = "nmCmd7B"
        Me.nmCmd7B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd7B.TabIndex = 3
        '
        'nmCmd8B
        '
        Me.nmCmd8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd8B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd8B.Location = New System.Drawing.Point(603, 219)
        Me.nmCmd8B.Name = "nmCmd8B"
        Me.nmCmd8B.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd8B.TabIndex = 3
        '
        'lblStat1B
        '
        Me.lblStat1B.AutoSize = True
        Me.lblStat1B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat1B.Location = New System.Drawing.Point(528, 27)
        Me.lblStat1B.Name = "lblStat1B"
        Me.lblStat1B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat1B.TabIndex = 2
        Me.lblStat1B.Text = "0"
        Me.lblStat1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat2B
        '
        Me.lblStat2B.AutoSize = True
        Me.lblStat2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat2B.Location = New System.Drawing.Point(528, 54)
        Me.lblStat2B.Name = "lblStat2B"
        Me.lblStat2B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat2B.TabIndex = 2
        Me.lblStat2B.Text = "0"
        Me.lblStat2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat3B
        '
        Me.lblStat3B.AutoSize = True
        Me.lblStat3B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat3B.Location = New System.Drawing.Point(528, 81)
        Me.lblStat3B.Name = "lblStat3B"
        Me.lblStat3B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat3B.TabIndex = 2
        Me.lblStat3B.Text = "0"
        Me.lblStat3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat4B
        '
        Me.lblStat4B.AutoSize = True
        Me.lblStat4B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat4B.Location = New System.Drawing.Point(528, 108)
        Me.lblStat4B.Name = "lblStat4B"
        Me.lblStat4B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat4B.TabIndex = 2
        Me.lblStat4B.Text = "0"
        Me.lblStat4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat5B
        '
        Me.lblStat5B.AutoSize = True
        Me.lblStat5B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat5B.Location = New System.Drawing.Point(528, 135)
        Me.lblStat5B.Name = "lblStat5B"
        Me.lblStat5B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat5B.TabIndex = 2
        Me.lblStat5B.Text = "0"
        Me.lblStat5B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat6B
        '
        Me.lblStat6B.AutoSize = True
        Me.lblStat6B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat6B.Location = New System.Drawing.Point(528, 162)
        Me.lblStat6B.Name = "lblStat6B"
        Me.lblStat6B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat6B.TabIndex = 2
        Me.lblStat6B.Text = "0"
        Me.lblStat6B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat7B
        '
        Me.lblStat7B.AutoSize = True
        Me.lblStat7B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat7B.Location = New System.Drawing.Point(528, 189)
        Me.lblStat7B.Name = "lblStat7B"
        Me.lblStat7B.Size = New System.Drawing.Size(69, 27)
        Me.lblStat7B.TabIndex = 2
        Me.lblStat7B.Text = "0"
        Me.lblStat7B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat8B
        '
        Me.lblStat8B.AutoSize = True
        Me.lblStat8B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat8B.Location = New System.Drawing.Point(528, 216)
        Me.lblStat8B.Name = "lblStat8B"
        Me.lblStat8B.Size = New System.Drawing.Size(69, 28)
        Me.lblStat8B.TabIndex = 2
        Me.lblStat8B.Text = "0"
        Me.lblStat8B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin1B
        '
        Me.lblPin1B.AutoSize = True
        Me.lblPin1B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin1B.Location = New System.Drawing.Point(378, 27)
        Me.lblPin1B.Name = "lblPin1B"
        Me.lblPin1B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin1B.TabIndex = 0
        Me.lblPin1B.Text = "Pin 1B"
        Me.lblPin1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin2B
        '
        Me.lblPin2B.AutoSize = True
        Me.lblPin2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin2B.Location = New System.Drawing.Point(378, 54)
        Me.lblPin2B.Name = "lblPin2B"
        Me.lblPin2B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin2B.TabIndex = 0
        Me.lblPin2B.Text = "Pin 2B"
        Me.lblPin2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin3B
        '
        Me.lblPin3B.AutoSize = True
        Me.lblPin3B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin3B.Location = New System.Drawing.Point(378, 81)
        Me.lblPin3B.Name = "lblPin3B"
        Me.lblPin3B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin3B.TabIndex = 0
        Me.lblPin3B.Text = "Pin 3B"
        Me.lblPin3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin4B
        '
        Me.lblPin4B.AutoSize = True
        Me.lblPin4B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin4B.Location = New System.Drawing.Point(378, 108)
        Me.lblPin4B.Name = "lblPin4B"
        Me.lblPin4B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin4B.TabIndex = 0
        Me.lblPin4B.Text = "Pin 4B"
        Me.lblPin4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin5B
        '
        Me.lblPin5B.AutoSize = True
        Me.lblPin5B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin5B.Location = New System.Drawing.Point(378, 135)
        Me.lblPin5B.Name = "lblPin5B"
        Me.lblPin5B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin5B.TabIndex = 0
        Me.lblPin5B.Text = "Pin 5B"
        Me.lblPin5B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin6B
        '
        Me.lblPin6B.AutoSize = True
        Me.lblPin6B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin6B.Location = New System.Drawing.Point(378, 162)
        Me.lblPin6B.Name = "lblPin6B"
        Me.lblPin6B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin6B.TabIndex = 0
        Me.lblPin6B.Text = "Pin 6B"
        Me.lblPin6B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin7B
        '
        Me.lblPin7B.AutoSize = True
        Me.lblPin7B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin7B.Location = New System.Drawing.Point(378, 189)
        Me.lblPin7B.Name = "lblPin7B"
        Me.lblPin7B.Size = New System.Drawing.Size(69, 27)
        Me.lblPin7B.TabIndex = 0
        Me.lblPin7B.Text = "Pin 7B"
        Me.lblPin7B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin8B
        '
        Me.lblPin8B.AutoSize = True
        Me.lblPin8B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin8B.Location = New System.Drawing.Point(378, 216)
        Me.lblPin8B.Name = "lblPin8B"
        Me.lblPin8B.Size = New System.Drawing.Size(69, 28)
        Me.lblPin8B.TabIndex = 0
        Me.lblPin8B.Text = "Pin 8B"
        Me.lblPin8B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbDir2A
        '
        Me.cbDir2A.AutoSize = True
        Me.cbDir2A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir2A.Checked = True
        Me.cbDir2A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir2A.Location = New System.Drawing.Point(300, 57)
        Me.cbDir2A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir2A.Name = "cbDir2A"
        Me.cbDir2A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir2A.TabIndex = 5
        Me.cbDir2A.UseVisualStyleBackColor = True
        '
        'cbDir4A
        '
        Me.cbDir4A.AutoSize = True
        Me.cbDir4A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir4A.Checked = True
        Me.cbDir4A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir4A.Location = New System.Drawing.Point(300, 111)
        Me.cbDir4A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir4A.Name = "cbDir4A"
        Me.cbDir4A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir4A.TabIndex = 5
        Me.cbDir4A.UseVisualStyleBackColor = True
        '
        'cbDir5A
        '
        Me.cbDir5A.AutoSize = True
        Me.cbDir5A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir5A.Checked = True
        Me.cbDir5A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir5A.Location = New System.Drawing.Point(300, 138)
        Me.cbDir5A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir5A.Name = "cbDir5A"
        Me.cbDir5A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir5A.TabIndex = 5
        Me.cbDir5A.UseVisualStyleBackColor = True
        '
        'cbDir6A
        '
        Me.cbDir6A.AutoSize = True
        Me.cbDir6A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir6A.Checked = True
        Me.cbDir6A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir6A.Location = New System.Drawing.Point(300, 165)
        Me.cbDir6A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir6A.Name = "cbDir6A"
        Me.cbDir6A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir6A.TabIndex = 5
        Me.cbDir6A.UseVisualStyleBackColor = True
        '
        'cbDir7A
        '
        Me.cbDir7A.AutoSize = True
        Me.cbDir7A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir7A.Checked = True
        Me.cbDir7A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir7A.Location = New System.Drawing.Point(300, 192)
        Me.cbDir7A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir7A.Name = "cbDir7A"
        Me.cbDir7A.Size = New System.Drawing.Size(72, 21)
        Me.cbDir7A.TabIndex = 5
        Me.cbDir7A.UseVisualStyleBackColor = True
        '
        'cbDir8A
        '
        Me.cbDir8A.AutoSize = True
        Me.cbDir8A.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbDir8A.Checked = True
        Me.cbDir8A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDir8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbDir8A.Location = New System.Drawing.Point(300, 219)
        Me.cbDir8A.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbDir8A.Name = "cbDir8A"
        Me.cbDir8A.Size = New System.Drawing.Size(72, 22)
        Me.cbDir8A.TabIndex = 5
        Me.cbDir8A.UseVisualStyleBackColor = True
        '
        'nmCmd1A
        '
        Me.nmCmd1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd1A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd1A.Location = New System.Drawing.Point(228, 30)
        Me.nmCmd1A.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd1A.Name = "nmCmd1A"
        Me.nmCmd1A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd1A.TabIndex = 3
        '
        'nmCmd2A
        '
        Me.nmCmd2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd2A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd2A.Location = New System.Drawing.Point(228, 57)
        Me.nmCmd2A.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd2A.Name = "nmCmd2A"
        Me.nmCmd2A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd2A.TabIndex = 3
        '
        'nmCmd3A
        '
        Me.nmCmd3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd3A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd3A.Location = New System.Drawing.Point(228, 84)
        Me.nmCmd3A.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd3A.Name = "nmCmd3A"
        Me.nmCmd3A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd3A.TabIndex = 3
        '
        'nmCmd4A
        '
        Me.nmCmd4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd4A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd4A.Location = New System.Drawing.Point(228, 111)
        Me.nmCmd4A.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nmCmd4A.Name = "nmCmd4A"
        Me.nmCmd4A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd4A.TabIndex = 3
        '
        'nmCmd5A
        '
        Me.nmCmd5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd5A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd5A.Location = New System.Drawing.Point(228, 138)
        Me.nmCmd5A.Name = "nmCmd5A"
        Me.nmCmd5A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd5A.TabIndex = 3
        '
        'nmCmd6A
        '
        Me.nmCmd6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd6A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd6A.Location = New System.Drawing.Point(228, 165)
        Me.nmCmd6A.Name = "nmCmd6A"
        Me.nmCmd6A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd6A.TabIndex = 3
        '
        'nmCmd7A
        '
        Me.nmCmd7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd7A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd7A.Location = New System.Drawing.Point(228, 192)
        Me.nmCmd7A.Name = "nmCmd7A"
        Me.nmCmd7A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd7A.TabIndex = 3
        '
        'nmCmd8A
        '
        Me.nmCmd8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nmCmd8A.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmCmd8A.Location = New System.Drawing.Point(228, 219)
        Me.nmCmd8A.Name = "nmCmd8A"
        Me.nmCmd8A.Size = New System.Drawing.Size(69, 20)
        Me.nmCmd8A.TabIndex = 3
        '
        'lblStat1A
        '
        Me.lblStat1A.AutoSize = True
        Me.lblStat1A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat1A.Location = New System.Drawing.Point(153, 27)
        Me.lblStat1A.Name = "lblStat1A"
        Me.lblStat1A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat1A.TabIndex = 2
        Me.lblStat1A.Text = "0"
        Me.lblStat1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat2A
        '
        Me.lblStat2A.AutoSize = True
        Me.lblStat2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat2A.Location = New System.Drawing.Point(153, 54)
        Me.lblStat2A.Name = "lblStat2A"
        Me.lblStat2A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat2A.TabIndex = 2
        Me.lblStat2A.Text = "0"
        Me.lblStat2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat3A
        '
        Me.lblStat3A.AutoSize = True
        Me.lblStat3A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat3A.Location = New System.Drawing.Point(153, 81)
        Me.lblStat3A.Name = "lblStat3A"
        Me.lblStat3A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat3A.TabIndex = 2
        Me.lblStat3A.Text = "0"
        Me.lblStat3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat4A
        '
        Me.lblStat4A.AutoSize = True
        Me.lblStat4A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat4A.Location = New System.Drawing.Point(153, 108)
        Me.lblStat4A.Name = "lblStat4A"
        Me.lblStat4A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat4A.TabIndex = 2
        Me.lblStat4A.Text = "0"
        Me.lblStat4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat5A
        '
        Me.lblStat5A.AutoSize = True
        Me.lblStat5A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat5A.Location = New System.Drawing.Point(153, 135)
        Me.lblStat5A.Name = "lblStat5A"
        Me.lblStat5A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat5A.TabIndex = 2
        Me.lblStat5A.Text = "0"
        Me.lblStat5A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat6A
        '
        Me.lblStat6A.AutoSize = True
        Me.lblStat6A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat6A.Location = New System.Drawing.Point(153, 162)
        Me.lblStat6A.Name = "lblStat6A"
        Me.lblStat6A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat6A.TabIndex = 2
        Me.lblStat6A.Text = "0"
        Me.lblStat6A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat7A
        '
        Me.lblStat7A.AutoSize = True
        Me.lblStat7A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat7A.Location = New System.Drawing.Point(153, 189)
        Me.lblStat7A.Name = "lblStat7A"
        Me.lblStat7A.Size = New System.Drawing.Size(69, 27)
        Me.lblStat7A.TabIndex = 2
        Me.lblStat7A.Text = "0"
        Me.lblStat7A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStat8A
        '
        Me.lblStat8A.AutoSize = True
        Me.lblStat8A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStat8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStat8A.Location = New System.Drawing.Point(153, 216)
        Me.lblStat8A.Name = "lblStat8A"
        Me.lblStat8A.Size = New System.Drawing.Size(69, 28)
        Me.lblStat8A.TabIndex = 2
        Me.lblStat8A.Text = "0"
        Me.lblStat8A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue1A
        '
        Me.lblValue1A.AutoSize = True
        Me.lblValue1A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue1A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue1A.Location = New System.Drawing.Point(78, 27)
        Me.lblValue1A.Name = "lblValue1A"
        Me.lblValue1A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue1A.TabIndex = 6
        Me.lblValue1A.Text = "0"
        Me.lblValue1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue2A
        '
        Me.lblValue2A.AutoSize = True
        Me.lblValue2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue2A.Location = New System.Drawing.Point(78, 54)
        Me.lblValue2A.Name = "lblValue2A"
        Me.lblValue2A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue2A.TabIndex = 7
        Me.lblValue2A.Text = "0"
        Me.lblValue2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue3A
        '
        Me.lblValue3A.AutoSize = True
        Me.lblValue3A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue3A.Location = New System.Drawing.Point(78, 81)
        Me.lblValue3A.Name = "lblValue3A"
        Me.lblValue3A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue3A.TabIndex = 8
        Me.lblValue3A.Text = "0"
        Me.lblValue3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue4A
        '
        Me.lblValue4A.AutoSize = True
        Me.lblValue4A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue4A.Location = New System.Drawing.Point(78, 108)
        Me.lblValue4A.Name = "lblValue4A"
        Me.lblValue4A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue4A.TabIndex = 9
        Me.lblValue4A.Text = "0"
        Me.lblValue4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue5A
        '
        Me.lblValue5A.AutoSize = True
        Me.lblValue5A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue5A.Location = New System.Drawing.Point(78, 135)
        Me.lblValue5A.Name = "lblValue5A"
        Me.lblValue5A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue5A.TabIndex = 10
        Me.lblValue5A.Text = "0"
        Me.lblValue5A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue6A
        '
        Me.lblValue6A.AutoSize = True
        Me.lblValue6A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue6A.Location = New System.Drawing.Point(78, 162)
        Me.lblValue6A.Name = "lblValue6A"
        Me.lblValue6A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue6A.TabIndex = 11
        Me.lblValue6A.Text = "0"
        Me.lblValue6A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue7A
        '
        Me.lblValue7A.AutoSize = True
        Me.lblValue7A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue7A.Location = New System.Drawing.Point(78, 189)
        Me.lblValue7A.Name = "lblValue7A"
        Me.lblValue7A.Size = New System.Drawing.Size(69, 27)
        Me.lblValue7A.TabIndex = 12
        Me.lblValue7A.Text = "0"
        Me.lblValue7A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue1B
        '
        Me.lblValue1B.AutoSize = True
        Me.lblValue1B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue1B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue1B.Location = New System.Drawing.Point(453, 27)
        Me.lblValue1B.Name = "lblValue1B"
        Me.lblValue1B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue1B.TabIndex = 14
        Me.lblValue1B.Text = "0"
        Me.lblValue1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue2B
        '
        Me.lblValue2B.AutoSize = True
        Me.lblValue2B.BackColor = System.Drawing.Color.Transparent
        Me.lblValue2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue2B.Location = New System.Drawing.Point(453, 54)
        Me.lblValue2B.Name = "lblValue2B"
        Me.lblValue2B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue2B.TabIndex = 15
        Me.lblValue2B.Text = "0"
        Me.lblValue2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue3B
        '
        Me.lblValue3B.AutoSize = True
        Me.lblValue3B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue3B.Location = New System.Drawing.Point(453, 81)
        Me.lblValue3B.Name = "lblValue3B"
        Me.lblValue3B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue3B.TabIndex = 16
        Me.lblValue3B.Text = "0"
        Me.lblValue3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue4B
        '
        Me.lblValue4B.AutoSize = True
        Me.lblValue4B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue4B.Location = New System.Drawing.Point(453, 108)
        Me.lblValue4B.Name = "lblValue4B"
        Me.lblValue4B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue4B.TabIndex = 17
        Me.lblValue4B.Text = "0"
        Me.lblValue4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue5B
        '
        Me.lblValue5B.AutoSize = True
        Me.lblValue5B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue5B.Location = New System.Drawing.Point(453, 135)
        Me.lblValue5B.Name = "lblValue5B"
        Me.lblValue5B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue5B.TabIndex = 18
        Me.lblValue5B.Text = "0"
        Me.lblValue5B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue6B
        '
        Me.lblValue6B.AutoSize = True
        Me.lblValue6B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue6B.Location = New System.Drawing.Point(453, 162)
        Me.lblValue6B.Name = "lblValue6B"
        Me.lblValue6B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue6B.TabIndex = 19
        Me.lblValue6B.Text = "0"
        Me.lblValue6B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue7B
        '
        Me.lblValue7B.AutoSize = True
        Me.lblValue7B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue7B.Location = New System.Drawing.Point(453, 189)
        Me.lblValue7B.Name = "lblValue7B"
        Me.lblValue7B.Size = New System.Drawing.Size(69, 27)
        Me.lblValue7B.TabIndex = 20
        Me.lblValue7B.Text = "0"
        Me.lblValue7B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue8A
        '
        Me.lblValue8A.AutoSize = True
        Me.lblValue8A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue8A.Location = New System.Drawing.Point(78, 216)
        Me.lblValue8A.Name = "lblValue8A"
        Me.lblValue8A.Size = New System.Drawing.Size(69, 28)
        Me.lblValue8A.TabIndex = 13
        Me.lblValue8A.Text = "0"
        Me.lblValue8A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin8A
        '
        Me.lblPin8A.AutoSize = True
        Me.lblPin8A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPin8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPin8A.Location = New System.Drawing.Point(3, 216)
        Me.lblPin8A.Name = "lblPin8A"
        Me.lblPin8A.Size = New System.Drawing.Size(69, 28)
        Me.lblPin8A.TabIndex = 0
        Me.lblPin8A.Text = "Pin 8A"
        Me.lblPin8A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValue8B
        '
        Me.lblValue8B.AutoSize = True
        Me.lblValue8B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue8B.Location = New System.Drawing.Point(453, 216)
        Me.lblValue8B.Name = "lblValue8B"
        Me.lblValue8B.Size = New System.Drawing.Size(69, 28)
        Me.lblValue8B.TabIndex = 21
        Me.lblValue8B.Text = "0"
        Me.lblValue8B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPinValue
        '
        Me.lblPinValue.AutoSize = True
        Me.lblPinValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPinValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPinValue.Location = New System.Drawing.Point(78, 0)
        Me.lblPinValue.Name = "lblPinValue"
        Me.lblPinValue.Size = New System.Drawing.Size(69, 27)
        Me.lblPinValue.TabIndex = 12
        Me.lblPinValue.Text = "Value"
        Me.lblPinValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label80.Location = New System.Drawing.Point(378, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(69, 27)
        Me.Label80.TabIndex = 12
        Me.Label80.Text = "Name"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label81.Location = New System.Drawing.Point(453, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(69, 27)
        Me.Label81.TabIndex = 12
        Me.Label81.Text = "Value"
    End Sub

End Class
