''' <summary>
''' Edits the settings kept in settings.dat: CAN device, bit rate, COM port, IAmAnExpert and
''' advanced mode. It shows the current values each time it opens; Form1's Settings button stores
''' them on OK. The bit rates are those SendBaudRate and SetPCANBaud know; COM port 0 searches
''' COM1 to COM64 at connect.
''' </summary>
Public Class diaSettings

    Private Sub diaSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbDevice.SelectedIndex = If(MyCanDevice = 0, 0, 1)
        cbBitRate.SelectedItem = MyBitRate
        nudComPort.Value = MyComPort
        cbExpert.Checked = IAmAnExpert
        cbAdvanced.Checked = AdvancedMode
    End Sub
End Class
