''' <summary>
''' Edits the settings kept in settings.dat: CAN device, bit rate, COM port, IAmAnExpert and
''' advanced mode. It shows the current values each time it opens; Form1's Settings button stores
''' them on OK.
''' </summary>
Public Class diaSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbDevice As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    ' The rates SendBaudRate and SetPCANBaud know.
    Friend WithEvents cbBitRate As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    ' 0 searches COM1 to COM64 at connect.
    Friend WithEvents nudComPort As New NumericUpDown With {.Minimum = 0, .Maximum = 64}
    Friend WithEvents cbExpert As New CheckBox With {.Text = "IAmAnExpert (no licence agreement at start)", .AutoSize = True}
    Friend WithEvents cbAdvanced As New CheckBox With {.Text = "Advanced mode", .AutoSize = True}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Settings"
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        cbDevice.Items.AddRange({"Serial gateway", "PCAN"})
        cbBitRate.Items.AddRange({20000, 50000, 83333, 100000, 125000, 250000, 500000, 800000, 1000000})
        Dim layout As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Padding = New Padding(8)}
        layout.Controls.AddRange({New Label With {.Text = "CAN device", .AutoSize = True}, cbDevice,
            New Label With {.Text = "Bit rate", .AutoSize = True}, cbBitRate,
            New Label With {.Text = "COM port (0 = auto)", .AutoSize = True}, nudComPort,
            cbExpert, New Label, cbAdvanced, New Label, OK_Button, Cancel_Button})
        Me.Controls.Add(layout)
        Me.AcceptButton = OK_Button
        Me.CancelButton = Cancel_Button
    End Sub

    Private Sub diaSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbDevice.SelectedIndex = If(MyCanDevice = 0, 0, 1)
        cbBitRate.SelectedItem = MyBitRate
        nudComPort.Value = MyComPort
        cbExpert.Checked = IAmAnExpert
        cbAdvanced.Checked = AdvancedMode
    End Sub
End Class
