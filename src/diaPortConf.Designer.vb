<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diaPortConf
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
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cbMode = New System.Windows.Forms.ComboBox()
        Me.lblKp = New System.Windows.Forms.Label()
        Me.numKp = New System.Windows.Forms.NumericUpDown()
        Me.lblKi = New System.Windows.Forms.Label()
        Me.numKi = New System.Windows.Forms.NumericUpDown()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.numKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Location = New System.Drawing.Point(12, 15)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(34, 13)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "Mode"
        '
        'cbMode
        '
        Me.cbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode.Location = New System.Drawing.Point(60, 12)
        Me.cbMode.Name = "cbMode"
        Me.cbMode.Size = New System.Drawing.Size(160, 21)
        Me.cbMode.TabIndex = 1
        '
        'lblKp
        '
        Me.lblKp.AutoSize = True
        Me.lblKp.Location = New System.Drawing.Point(12, 44)
        Me.lblKp.Name = "lblKp"
        Me.lblKp.Size = New System.Drawing.Size(20, 13)
        Me.lblKp.TabIndex = 2
        Me.lblKp.Text = "Kp"
        '
        'numKp
        '
        Me.numKp.DecimalPlaces = 2
        Me.numKp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numKp.Location = New System.Drawing.Point(60, 42)
        Me.numKp.Maximum = New Decimal(New Integer() {255, 0, 0, 131072})
        Me.numKp.Name = "numKp"
        Me.numKp.Size = New System.Drawing.Size(70, 20)
        Me.numKp.TabIndex = 3
        '
        'lblKi
        '
        Me.lblKi.AutoSize = True
        Me.lblKi.Location = New System.Drawing.Point(12, 70)
        Me.lblKi.Name = "lblKi"
        Me.lblKi.Size = New System.Drawing.Size(16, 13)
        Me.lblKi.TabIndex = 4
        Me.lblKi.Text = "Ki"
        '
        'numKi
        '
        Me.numKi.DecimalPlaces = 2
        Me.numKi.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numKi.Location = New System.Drawing.Point(60, 68)
        Me.numKi.Maximum = New Decimal(New Integer() {255, 0, 0, 131072})
        Me.numKi.Name = "numKi"
        Me.numKi.Size = New System.Drawing.Size(70, 20)
        Me.numKi.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(60, 100)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(145, 100)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        '
        'diaPortConf
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(234, 135)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.cbMode)
        Me.Controls.Add(Me.lblKp)
        Me.Controls.Add(Me.numKp)
        Me.Controls.Add(Me.lblKi)
        Me.Controls.Add(Me.numKi)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "diaPortConf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Port"
        CType(Me.numKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblMode As Label
    Friend WithEvents cbMode As ComboBox
    Friend WithEvents lblKp As Label
    Friend WithEvents numKp As NumericUpDown
    Friend WithEvents lblKi As Label
    Friend WithEvents numKi As NumericUpDown
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
End Class
