''' <summary>
''' Sets one port: its mode and, for PWMi, its gains Kp and Ki. Configure sends each gain as
''' hundredths in one byte, so the gain boxes stop at 2.55.
''' </summary>
Public Class diaPortConf

    Private Sub cbMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMode.SelectedIndexChanged
        ' The gains belong to PWMi only.
        numKp.Enabled = (cbMode.Text = "PWMi")
        numKi.Enabled = numKp.Enabled
    End Sub

End Class
