''' <summary>
''' The licence agreement shown at start-up while IAmAnExpert is False. The agreement text is a
''' placeholder.
''' </summary>
Public Class frmEULA
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtAgreement As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill,
        .Text = "End User Licence Agreement" & vbCrLf & vbCrLf & "(Placeholder: the agreement text goes here.)"}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    Public Sub New()
        Me.Text = "End User Licence Agreement"
        Me.ClientSize = New Size(420, 300)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(txtAgreement)
        Me.Controls.Add(OK_Button)
        Me.AcceptButton = OK_Button
    End Sub
End Class
