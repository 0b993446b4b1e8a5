Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(246, 26)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Port 2"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Location = New System.Drawing.Point(3, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(246, 26)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Port 1"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(246, 26)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Port"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Location = New System.Drawing.Point(255, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(246, 26)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Mode"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabSPCnfg
        '
        Me.tabSPCnfg.Controls.Add(Me.gpSPCnfg)
        Me.tabSPCnfg.Location = New System.Drawing.Point(4, 22)
        Me.tabSPCnfg.Name = "tabSPCnfg"
        Me.tabSPCnfg.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSPCnfg.Size = New System.Drawing.Size(768, 384)
        Me.tabSPCnfg.TabIndex = 11
        Me.tabSPCnfg.Text = "Sensor Power Config"
        Me.tabSPCnfg.UseVisualStyleBackColor = True
        '
        'gpSPCnfg
        '
        Me.gpSPCnfg.Controls.Add(Me.Button14)
        Me.gpSPCnfg.Controls.Add(Me.Button13)
        Me.gpSPCnfg.Controls.Add(Me.Button12)
        Me.gpSPCnfg.Controls.Add(Me.Button11)
        Me.gpSPCnfg.Controls.Add(Me.TableLayoutPanel4)
        Me.gpSPCnfg.Location = New System.Drawing.Point(222, 6)
        Me.gpSPCnfg.Name = "gpSPCnfg"
        Me.gpSPCnfg.Size = New System.Drawing.Size(307, 372)
        Me.gpSPCnfg.TabIndex = 0
        Me.gpSPCnfg.TabStop = False
        Me.gpSPCnfg.Text = "Sensor Power Configuration"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(250, 289)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(41, 43)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "All Off"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(203, 289)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(41, 43)
        Me.Button13.TabIndex = 2
        Me.Button13.Text = "All On"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(106, 289)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(78, 43)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "Set All VBAT"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(22, 289)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(78, 43)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Set All 5V"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort8SPAOCnfg, 2, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort7SPAOCnfg, 2, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort6SPAOCnfg, 2, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort5SPAOCnfg, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort4SPAOCnfg, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort3SPAOCnfg, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort2SPAOCnfg, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort8SPCnfg, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort7SPCnfg, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort6SPCnfg, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort5SPCnfg, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort4SPCnfg, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort3SPCnfg, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort2SPCnfg, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label43, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.Label41, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Label39, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label37, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label34, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label29, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort1SPCnfg, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbPort1SPAOCnfg, 2, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 9
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.39241!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.63291!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.13924!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(291, 264)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'cbPort8SPAOCnfg
        '
        Me.cbPort8SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort8SPAOCnfg.AutoSize = True
        Me.cbPort8SPAOCnfg.Location = New System.Drawing.Point(234, 241)
        Me.cbPort8SPAOCnfg.Name = "cbPort8SPAOCnfg"
        Me.cbPort8SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort8SPAOCnfg.TabIndex = 34
        Me.cbPort8SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort8SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort7SPAOCnfg
        '
        Me.cbPort7SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort7SPAOCnfg.AutoSize = True
        Me.cbPort7SPAOCnfg.Location = New System.Drawing.Point(234, 210)
        Me.cbPort7SPAOCnfg.Name = "cbPort7SPAOCnfg"
        Me.cbPort7SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort7SPAOCnfg.TabIndex = 33
        Me.cbPort7SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort7SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort6SPAOCnfg
        '
        Me.cbPort6SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort6SPAOCnfg.AutoSize = True
        Me.cbPort6SPAOCnfg.Location = New System.Drawing.Point(234, 181)
        Me.cbPort6SPAOCnfg.Name = "cbPort6SPAOCnfg"
        Me.cbPort6SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort6SPAOCnfg.TabIndex = 32
        Me.cbPort6SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort6SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort5SPAOCnfg
        '
        Me.cbPort5SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort5SPAOCnfg.AutoSize = True
        Me.cbPort5SPAOCnfg.Location = New System.Drawing.Point(234, 152)
        Me.cbPort5SPAOCnfg.Name = "cbPort5SPAOCnfg"
        Me.cbPort5SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort5SPAOCnfg.TabIndex = 31
        Me.cbPort5SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort5SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort4SPAOCnfg
        '
        Me.cbPort4SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort4SPAOCnfg.AutoSize = True
        Me.cbPort4SPAOCnfg.Location = New System.Drawing.Point(234, 123)
        Me.cbPort4SPAOCnfg.Name = "cbPort4SPAOCnfg"
        Me.cbPort4SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort4SPAOCnfg.TabIndex = 30
        Me.cbPort4SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort4SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort3SPAOCnfg
        '
        Me.cbPort3SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort3SPAOCnfg.AutoSize = True
        Me.cbPort3SPAOCnfg.Location = New System.Drawing.Point(234, 94)
        Me.cbPort3SPAOCnfg.Name = "cbPort3SPAOCnfg"
        Me.cbPort3SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort3SPAOCnfg.TabIndex = 29
        Me.cbPort3SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort3SPAOCnfg.UseVisualStyleBackColor = True
        '
        'cbPort2SPAOCnfg
        '
        Me.cbPort2SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort2SPAOCnfg.AutoSize = True
        Me.cbPort2SPAOCnfg.Location = New System.Drawing.Point(234, 66)
        Me.cbPort2SPAOCnfg.Name = "cbPort2SPAOCnfg"
        Me.cbPort2SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort2SPAOCnfg.TabIndex = 28
        Me.cbPort2SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort2SPAOCnfg.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(195, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 29)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Sensor Power Always On"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbPort8SPCnfg
        '
        Me.cbPort8SPCnfg.FormattingEnabled = True
        Me.cbPort8SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort8SPCnfg.Location = New System.Drawing.Point(99, 235)
        Me.cbPort8SPCnfg.Name = "cbPort8SPCnfg"
        Me.cbPort8SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort8SPCnfg.TabIndex = 25
        '
        'cbPort7SPCnfg
        '
        Me.cbPort7SPCnfg.FormattingEnabled = True
        Me.cbPort7SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort7SPCnfg.Location = New System.Drawing.Point(99, 206)
        Me.cbPort7SPCnfg.Name = "cbPort7SPCnfg"
        Me.cbPort7SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort7SPCnfg.TabIndex = 24
        '
        'cbPort6SPCnfg
        '
        Me.cbPort6SPCnfg.FormattingEnabled = True
        Me.cbPort6SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort6SPCnfg.Location = New System.Drawing.Point(99, 177)
        Me.cbPort6SPCnfg.Name = "cbPort6SPCnfg"
        Me.cbPort6SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort6SPCnfg.TabIndex = 23
        '
        'cbPort5SPCnfg
        '
        Me.cbPort5SPCnfg.FormattingEnabled = True
        Me.cbPort5SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort5SPCnfg.Location = New System.Drawing.Point(99, 148)
        Me.cbPort5SPCnfg.Name = "cbPort5SPCnfg"
        Me.cbPort5SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort5SPCnfg.TabIndex = 22
        '
        'cbPort4SPCnfg
        '
        Me.cbPort4SPCnfg.FormattingEnabled = True
        Me.cbPort4SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort4SPCnfg.Location = New System.Drawing.Point(99, 119)
        Me.cbPort4SPCnfg.Name = "cbPort4SPCnfg"
        Me.cbPort4SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort4SPCnfg.TabIndex = 21
        '
        'cbPort3SPCnfg
        '
        Me.cbPort3SPCnfg.FormattingEnabled = True
        Me.cbPort3SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort3SPCnfg.Location = New System.Drawing.Point(99, 90)
        Me.cbPort3SPCnfg.Name = "cbPort3SPCnfg"
        Me.cbPort3SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort3SPCnfg.TabIndex = 20
        '
        'cbPort2SPCnfg
        '
        Me.cbPort2SPCnfg.FormattingEnabled = True
        Me.cbPort2SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort2SPCnfg.Location = New System.Drawing.Point(99, 62)
        Me.cbPort2SPCnfg.Name = "cbPort2SPCnfg"
        Me.cbPort2SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort2SPCnfg.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(99, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 29)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Sensor Power Mode"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Location = New System.Drawing.Point(3, 232)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 32)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Port 8"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Location = New System.Drawing.Point(3, 203)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(90, 29)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "Port 7"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Location = New System.Drawing.Point(3, 174)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 29)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Port 6"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Location = New System.Drawing.Point(3, 145)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 29)
        Me.Label37.TabIndex = 10
        Me.Label37.Text = "Port 5"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Location = New System.Drawing.Point(3, 116)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 29)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Port 4"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Location = New System.Drawing.Point(3, 87)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 29)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Port 3"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Location = New System.Drawing.Point(3, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 28)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Port 2"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Location = New System.Drawing.Point(3, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 30)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Port 1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 29)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Port"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbPort1SPCnfg
        '
        Me.cbPort1SPCnfg.FormattingEnabled = True
        Me.cbPort1SPCnfg.Items.AddRange(New Object() {"VBAT", "5V"})
        Me.cbPort1SPCnfg.Location = New System.Drawing.Point(99, 32)
        Me.cbPort1SPCnfg.Name = "cbPort1SPCnfg"
        Me.cbPort1SPCnfg.Size = New System.Drawing.Size(90, 21)
        Me.cbPort1SPCnfg.TabIndex = 18
        '
        'cbPort1SPAOCnfg
        '
        Me.cbPort1SPAOCnfg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbPort1SPAOCnfg.AutoSize = True
        Me.cbPort1SPAOCnfg.Location = New System.Drawing.Point(234, 37)
        Me.cbPort1SPAOCnfg.Name = "cbPort1SPAOCnfg"
        Me.cbPort1SPAOCnfg.Size = New System.Drawing.Size(15, 14)
        Me.cbPort1SPAOCnfg.TabIndex = 26
        Me.cbPort1SPAOCnfg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbPort1SPAOCnfg.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.06612!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.93388!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 233.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cbFactoryDefault, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbConfigSaved, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAltConfig, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbNodeFault, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbNodeAlive, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbFaultCount, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd58, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd57, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd56, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd55, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd54, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd53, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCmd52, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbInvalidConfig, 1, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(227, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(527, 124)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'cbFactoryDefault
        '
        Me.cbFactoryDefault.AutoSize = True
        Me.cbFactoryDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbFactoryDefault.Location = New System.Drawing.Point(3, 3)
        Me.cbFactoryDefault.Name = "cbFactoryDefault"
        Me.cbFactoryDefault.Size = New System.Drawing.Size(147, 18)
        Me.cbFactoryDefault.TabIndex = 0
        Me.cbFactoryDefault.Text = "Factory Default Configuration"
        Me.cbFactoryDefault.UseVisualStyleBackColor = True
        '
        'cbConfigSaved
        '
        Me.cbConfigSaved.AutoSize = True
        Me.cbConfigSaved.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbConfigSaved.Location = New System.Drawing.Point(3, 27)
        Me.cbConfigSaved.Name = "cbConfigSaved"
        Me.cbConfigSaved.Size = New System.Drawing.Size(147, 18)
        Me.cbConfigSaved.TabIndex = 0
        Me.cbConfigSaved.Text = "Configuration Saved"
        Me.cbConfigSaved.UseVisualStyleBackColor = True
        '
        'cbAltConfig
        '
        Me.cbAltConfig.AutoSize = True
        Me.cbAltConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAltConfig.Location = New System.Drawing.Point(3, 51)
        Me.cbAltConfig.Name = "cbAltConfig"
        Me.cbAltConfig.Size = New System.Drawing.Size(147, 18)
        Me.cbAltConfig.TabIndex = 0
        Me.cbAltConfig.Text = "Alternate Configuration Rcvd"
        Me.cbAltConfig.UseVisualStyleBackColor = True
        '
        'cbNodeFault
        '
        Me.cbNodeFault.AutoSize = True
        Me.cbNodeFault.Location = New System.Drawing.Point(3, 99)
        Me.cbNodeFault.Name = "cbNodeFault"
        Me.cbNodeFault.Size = New System.Drawing.Size(117, 17)
        Me.cbNodeFault.TabIndex = 0
        Me.cbNodeFault.Text = "Node Fault Present"
        Me.cbNodeFault.UseVisualStyleBackColor = True
        '
        'cbNodeAlive
        '
        Me.cbNodeAlive.AutoSize = True
        Me.cbNodeAlive.Location = New System.Drawing.Point(3, 75)
        Me.cbNodeAlive.Name = "cbNodeAlive"
        Me.cbNodeAlive.Size = New System.Drawing.Size(78, 17)
        Me.cbNodeAlive.TabIndex = 0
        Me.cbNodeAlive.Text = "Node Alive"
        Me.cbNodeAlive.UseVisualStyleBackColor = True
        '
        'cbFaultCount
        '
        Me.cbFaultCount.AutoSize = True
        Me.cbFaultCount.Location = New System.Drawing.Point(156, 3)
        Me.cbFaultCount.Name = "cbFaultCount"
        Me.cbFaultCount.Size = New System.Drawing.Size(134, 17)
        Me.cbFaultCount.TabIndex = 0
        Me.cbFaultCount.Text = "Fault Counters Not Zero"
        Me.cbFaultCount.UseVisualStyleBackColor = True
        '
        'cbCmd58
        '
        Me.cbCmd58.AutoSize = True
        Me.cbCmd58.Location = New System.Drawing.Point(296, 99)
        Me.cbCmd58.Name = "cbCmd58"
        Me.cbCmd58.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd58.TabIndex = 0
        Me.cbCmd58.Text = "Command 0x58 Rcvd"
        Me.cbCmd58.UseVisualStyleBackColor = True
        '
        'cbCmd57
        '
        Me.cbCmd57.AutoSize = True
        Me.cbCmd57.Location = New System.Drawing.Point(296, 75)
        Me.cbCmd57.Name = "cbCmd57"
        Me.cbCmd57.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd57.TabIndex = 0
        Me.cbCmd57.Text = "Command 0x57 Rcvd"
        Me.cbCmd57.UseVisualStyleBackColor = True
        '
        'cbCmd56
        '
        Me.cbCmd56.AutoSize = True
        Me.cbCmd56.Location = New System.Drawing.Point(296, 51)
        Me.cbCmd56.Name = "cbCmd56"
        Me.cbCmd56.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd56.TabIndex = 0
        Me.cbCmd56.Text = "Command 0x56 Rcvd"
        Me.cbCmd56.UseVisualStyleBackColor = True
        '
        'cbCmd55
        '
        Me.cbCmd55.AutoSize = True
        Me.cbCmd55.Location = New System.Drawing.Point(296, 27)
        Me.cbCmd55.Name = "cbCmd55"
        Me.cbCmd55.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd55.TabIndex = 0
        Me.cbCmd55.Text = "Command 0x55 Rcvd"
        Me.cbCmd55.UseVisualStyleBackColor = True
        '
        'cbCmd54
        '
        Me.cbCmd54.AutoSize = True
        Me.cbCmd54.Location = New System.Drawing.Point(296, 3)
        Me.cbCmd54.Name = "cbCmd54"
        Me.cbCmd54.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd54.TabIndex = 0
        Me.cbCmd54.Text = "Command 0x54 Rcvd"
        Me.cbCmd54.UseVisualStyleBackColor = True
        '
        'cbCmd53
        '
        Me.cbCmd53.AutoSize = True
        Me.cbCmd53.Location = New System.Drawing.Point(156, 99)
        Me.cbCmd53.Name = "cbCmd53"
        Me.cbCmd53.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd53.TabIndex = 0
        Me.cbCmd53.Text = "Command 0x53 Rcvd"
        Me.cbCmd53.UseVisualStyleBackColor = True
        '
        'cbCmd52
        '
        Me.cbCmd52.AutoSize = True
        Me.cbCmd52.Location = New System.Drawing.Point(156, 75)
        Me.cbCmd52.Name = "cbCmd52"
        Me.cbCmd52.Size = New System.Drawing.Size(128, 17)
        Me.cbCmd52.TabIndex = 0
        Me.cbCmd52.Text = "Command 0x52 Rcvd"
        Me.cbCmd52.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(156, 27)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(54, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Spare"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'cbInvalidConfig
        '
        Me.cbInvalidConfig.AutoSize = True
        Me.cbInvalidConfig.Location = New System.Drawing.Point(156, 51)
        Me.cbInvalidConfig.Name = "cbInvalidConfig"
        Me.cbInvalidConfig.Size = New System.Drawing.Size(134, 17)
        Me.cbInvalidConfig.TabIndex = 1
        Me.cbInvalidConfig.Text = "Invalid Configuration Rcvd"
        Me.cbInvalidConfig.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblStatus, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label87, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFirmware, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblHardware, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFaultCode, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblUserID, 1, 3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(218, 124)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Location = New System.Drawing.Point(112, 96)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(103, 28)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Offline"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label87.Location = New System.Drawing.Point(3, 96)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(103, 28)
        Me.Label87.TabIndex = 3
        Me.Label87.Text = "Status:"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 24)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Firmware Revision:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFirmware
        '
        Me.lblFirmware.AutoSize = True
        Me.lblFirmware.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirmware.Location = New System.Drawing.Point(112, 0)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(103, 24)
        Me.lblFirmware.TabIndex = 1
        Me.lblFirmware.Text = "0"
        Me.lblFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Hardware Revision:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHardware
        '
        Me.lblHardware.AutoSize = True
        Me.lblHardware.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHardware.Location = New System.Drawing.Point(112, 24)
        Me.lblHardware.Name = "lblHardware"
        Me.lblHardware.Size = New System.Drawing.Size(103, 24)
        Me.lblHardware.TabIndex = 1
        Me.lblHardware.Text = "0"
        Me.lblHardware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Active Fault Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFaultCode
        '
        Me.lblFaultCode.AutoSize = True
        Me.lblFaultCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFaultCode.Location = New System.Drawing.Point(112, 48)
        Me.lblFaultCode.Name = "lblFaultCode"
        Me.lblFaultCode.Size = New System.Drawing.Size(103, 24)
        Me.lblFaultCode.TabIndex = 1
        Me.lblFaultCode.Text = "0"
        Me.lblFaultCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "[ID1]:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUserID.Location = New System.Drawing.Point(112, 72)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(103, 24)
        Me.lblUserID.TabIndex = 1
        Me.lblUserID.Text = "0"
        Me.lblUserID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 149)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Proprietary A Default Response Message [STAT]  Information"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.tsBlock, Me.tsParttype, Me.tsConnect, Me.ToolStripDropDownButton2, Me.tsConfigMod, Me.tsSettings})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(787, 25)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem1})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripDropDownButton1.Text = "File"
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.OpenToolStripMenuItem1.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(100, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'tsBlock
        '
        Me.tsBlock.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb34044, Me.tb40044, Me.tb40010})
        Me.tsBlock.Image = CType(resources.GetObject("tsBlock.Image"), System.Drawing.Image)
        Me.tsBlock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsBlock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBlock.Name = "tsBlock"
        Me.tsBlock.Size = New System.Drawing.Size(107, 22)
        Me.tsBlock.Text = "elveTec PN"
        '
        'tb34044
        '
        Me.tb34044.Name = "tb34044"
        Me.tb34044.Size = New System.Drawing.Size(104, 22)
        Me.tb34044.Text = "34044"
        '
        'tb40044
        '
        Me.tb40044.Name = "tb40044"
        Me.tb40044.Size = New System.Drawing.Size(104, 22)
        Me.tb40044.Text = "40044"
        '
        'tb40010
        '
        Me.tb40010.Name = "tb40010"
        Me.tb40010.Size = New System.Drawing.Size(104, 22)
        Me.tb40010.Text = "40010"
        '
        'tsParttype
        '
        Me.tsParttype.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsJ1939, Me.tsDPLogic, Me.tsCANopen})
        Me.tsParttype.Enabled = False
        Me.tsParttype.Image = CType(resources.GetObject("tsParttype.Image"), System.Drawing.Image)
        Me.tsParttype.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsParttype.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsParttype.Name = "tsParttype"
        Me.tsParttype.Size = New System.Drawing.Size(60, 22)
        Me.tsParttype.Text = "Type"
        '
        'tsJ1939
        '
        Me.tsJ1939.Name = "tsJ1939"
        Me.tsJ1939.Size = New System.Drawing.Size(157, 22)
        Me.tsJ1939.Text = "J1939(-000)"
        Me.tsJ1939.Visible = False
        '
        'tsDPLogic
        '
        Me.tsDPLogic.Name = "tsDPLogic"
        Me.tsDPLogic.Size = New System.Drawing.Size(157, 22)
        Me.tsDPLogic.Text = "DPLogic(-100)"
        Me.tsDPLogic.Visible = False
        '
        'tsCANopen
        '
        Me.tsCANopen.Name = "tsCANopen"
        Me.tsCANopen.Size = New System.Drawing.Size(157, 22)
        Me.tsCANopen.Text = "CANopen(-200)"
        Me.tsCANopen.Visible = False
        '
        'tsConnect
        '
        Me.tsConnect.Image = CType(resources.GetObject("tsConnect.Image"), System.Drawing.Image)
        Me.tsConnect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConnect.Name = "tsConnect"
        Me.tsConnect.Size = New System.Drawing.Size(72, 22)
        Me.tsConnect.Text = "Connect"
        Me.tsConnect.ToolTipText = "Connect"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem1, Me.RestoreToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripDropDownButton2.Text = "CANOpen Parameters"
        Me.ToolStripDropDownButton2.Visible = False
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.CommuncationToolStripMenuItem, Me.ApplicationToolStripMenuItem})
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(113, 22)
        Me.SaveToolStripMenuItem1.Text = "Save"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'CommuncationToolStripMenuItem
        '
        Me.CommuncationToolStripMenuItem.Name = "CommuncationToolStripMenuItem"
        Me.CommuncationToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CommuncationToolStripMenuItem.Text = "Communcation"
        '
        'ApplicationToolStripMenuItem
        '
        Me.ApplicationToolStripMenuItem.Name = "ApplicationToolStripMenuItem"
        Me.ApplicationToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ApplicationToolStripMenuItem.Text = "Application"
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem1, Me.CommuncationToolStripMenuItem1, Me.ApplicationToolStripMenuItem1})
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.RestoreToolStripMenuItem.Text = "Restore"
        '
        'AllToolStripMenuItem1
        '
        Me.AllToolStripMenuItem1.Name = "AllToolStripMenuItem1"
        Me.AllToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.AllToolStripMenuItem1.Text = "All"
        '
        'CommuncationToolStripMenuItem1
        '
        Me.CommuncationToolStripMenuItem1.Name = "CommuncationToolStripMenuItem1"
        Me.CommuncationToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.CommuncationToolStripMenuItem1.Text = "Communcation"
        '
        'ApplicationToolStripMenuItem1
        '
        Me.ApplicationToolStripMenuItem1.Name = "ApplicationToolStripMenuItem1"
        Me.ApplicationToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.ApplicationToolStripMenuItem1.Text = "Application"
        '
        'tsConfigMod
        '
        Me.tsConfigMod.Image = CType(resources.GetObject("tsConfigMod.Image"), System.Drawing.Image)
        Me.tsConfigMod.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsConfigMod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfigMod.Name = "tsConfigMod"
        Me.tsConfigMod.Size = New System.Drawing.Size(109, 22)
        Me.tsConfigMod.Text = "Config Monitor"
        '
        'tsSettings
        '
        Me.tsSettings.Image = CType(resources.GetObject("tsSettings.Image"), System.Drawing.Image)
        Me.tsSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSettings.Name = "tsSettings"
        Me.tsSettings.Size = New System.Drawing.Size(69, 22)
        Me.tsSettings.Text = "Settings"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus, Me.ToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 635)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(787, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 13
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(730, 17)
        Me.tsStatus.Spring = True
        Me.tsStatus.Text = "Status"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel2.Text = "Device"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Connect_16x.png")
        Me.ImageList1.Images.SetKeyName(1, "ConnectFilled_16x.png")
        Me.ImageList1.Images.SetKeyName(2, "FolderOpened_16x.png")
        Me.ImageList1.Images.SetKeyName(3, "FolderClosed_16x.png")
        Me.ImageList1.Images.SetKeyName(4, "ASX_Download_blue_16x.png")
        Me.ImageList1.Images.SetKeyName(5, "Stop_16x.png")
        Me.ImageList1.Images.SetKeyName(6, "DocumentsFolder_16x.png")
        Me.ImageList1.Images.SetKeyName(7, "ASX_Upload_blue_16x.png")
        Me.ImageList1.Images.SetKeyName(8, "Monitor_16x.png")
        Me.ImageList1.Images.SetKeyName(9, "control.png")
        Me.ImageList1.Images.SetKeyName(10, "sim.png")
        '
        'tmrRead
        '
        Me.tmrRead.Interval = 50
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 50
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(540, 606)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox2.TabIndex = 21
        Me.CheckBox2.Text = "Operational Mode"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(9, 596)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(526, 35)
        Me.Label116.TabIndex = 22
        Me.Label116.Text = """Transmit DPLF1"" must be enabled for output status to function." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Output control must be enable" & _
    "d by clicking ""Configure""."
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 657)
        Me.Controls.Add(Me.Label116)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.btnConfigure)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "elveTec Config"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.numUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblConfig.ResumeLayout(False)
        Me.tblConfig.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabConfig.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.tabPorts.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.tblPorts.ResumeLayout(False)
        Me.tblPorts.PerformLayout()
        CType(Me.nmCmd1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd3B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd4B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd5B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd6B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd7B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd8B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd1A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd3A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd4A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd5A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd6A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd7A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCmd8A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCounterCnfg.ResumeLayout(False)
        Me.tblCounterCnfg.ResumeLayout(False)
        Me.tblCounterCnfg.PerformLayout()
        CType(Me.nmCnt7ASetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCnt8ASetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInputPowerCmd.ResumeLayout(False)
        Me.tblInputPowerCmd.ResumeLayout(False)
        Me.tblInputPowerCmd.PerformLayout()
        Me.tabData.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.tabCANopen.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.numRPDO5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRPDO4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRPDO3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRPDO2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRPDO1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTPDO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.numNodeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInhibit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeartbeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTxRates.ResumeLayout(False)
        Me.tlTransmissionRates.ResumeLayout(False)
        Me.tlTransmissionRates.PerformLayout()
        CType(Me.numTxAD5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTxAD4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTxAD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTxAD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTxDIGIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSourceAddress.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.numDestSA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.numNewSA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMisc.ResumeLayout(False)
        Me.tabHWCnfg.ResumeLayout(False)
        Me.gpHWCnfg.ResumeLayout(False)
        Me.tlpPortHWCnfg.ResumeLayout(False)
        Me.tlpPortHWCnfg.PerformLayout()
        Me.tabSPCnfg.ResumeLayout(False)
        Me.gpSPCnfg.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
