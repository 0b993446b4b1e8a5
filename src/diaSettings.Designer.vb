<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diaSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.cbDevice = New System.Windows.Forms.ComboBox()
        Me.lblBitRate = New System.Windows.Forms.Label()
        Me.cbBitRate = New System.Windows.Forms.ComboBox()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.nudComPort = New System.Windows.Forms.NumericUpDown()
        Me.cbExpert = New System.Windows.Forms.CheckBox()
        Me.cbAdvanced = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.nudComPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(12, 15)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(64, 13)
        Me.lblDevice.TabIndex = 0
        Me.lblDevice.Text = "CAN device"
        '
        'cbDevice
        '
        Me.cbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDevice.Items.AddRange(New Object() {"Serial gateway", "PCAN"})
        Me.cbDevice.Location = New System.Drawing.Point(140, 12)
        Me.cbDevice.Name = "cbDevice"
        Me.cbDevice.Size = New System.Drawing.Size(150, 21)
        Me.cbDevice.TabIndex = 1
        '
        'lblBitRate
        '
        Me.lblBitRate.AutoSize = True
        Me.lblBitRate.Location = New System.Drawing.Point(12, 42)
        Me.lblBitRate.Name = "lblBitRate"
        Me.lblBitRate.Size = New System.Drawing.Size(40, 13)
        Me.lblBitRate.TabIndex = 2
        Me.lblBitRate.Text = "Bit rate"
        '
        'cbBitRate
        '
        Me.cbBitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitRate.Items.AddRange(New Object() {20000, 50000, 83333, 100000, 125000, 250000, 500000, 800000, 1000000})
        Me.cbBitRate.Location = New System.Drawing.Point(140, 39)
        Me.cbBitRate.Name = "cbBitRate"
        Me.cbBitRate.Size = New System.Drawing.Size(150, 21)
        Me.cbBitRate.TabIndex = 3
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(12, 68)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(104, 13)
        Me.lblComPort.TabIndex = 4
        Me.lblComPort.Text = "COM port (0 = auto)"
        '
        'nudComPort
        '
        Me.nudComPort.Location = New System.Drawing.Point(140, 66)
        Me.nudComPort.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudComPort.Name = "nudComPort"
        Me.nudComPort.Size = New System.Drawing.Size(120, 20)
        Me.nudComPort.TabIndex = 5
        '
        'cbExpert
        '
        Me.cbExpert.AutoSize = True
        Me.cbExpert.Location = New System.Drawing.Point(12, 95)
        Me.cbExpert.Name = "cbExpert"
        Me.cbExpert.Size = New System.Drawing.Size(233, 17)
        Me.cbExpert.TabIndex = 6
        Me.cbExpert.Text = "IAmAnExpert (no licence agreement at start)"
        '
        'cbAdvanced
        '
        Me.cbAdvanced.AutoSize = True
        Me.cbAdvanced.Location = New System.Drawing.Point(12, 118)
        Me.cbAdvanced.Name = "cbAdvanced"
        Me.cbAdvanced.Size = New System.Drawing.Size(102, 17)
        Me.cbAdvanced.TabIndex = 7
        Me.cbAdvanced.Text = "Advanced mode"
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(134, 148)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(215, 148)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 9
        Me.Cancel_Button.Text = "Cancel"
        '
        'diaSettings
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(302, 183)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.cbDevice)
        Me.Controls.Add(Me.lblBitRate)
        Me.Controls.Add(Me.cbBitRate)
        Me.Controls.Add(Me.lblComPort)
        Me.Controls.Add(Me.nudComPort)
        Me.Controls.Add(Me.cbExpert)
        Me.Controls.Add(Me.cbAdvanced)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "diaSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        CType(Me.nudComPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblDevice As Label
    Friend WithEvents cbDevice As ComboBox
    Friend WithEvents lblBitRate As Label
    Friend WithEvents cbBitRate As ComboBox
    Friend WithEvents lblComPort As Label
    Friend WithEvents nudComPort As NumericUpDown
    Friend WithEvents cbExpert As CheckBox
    Friend WithEvents cbAdvanced As CheckBox
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
End Class
