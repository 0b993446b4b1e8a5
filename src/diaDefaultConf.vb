''' <summary>
''' Yes/No prompt showing the system question icon; each button records its answer in DialogResult
''' and closes the form, which a modal caller receives.
''' </summary>
Public Class diaDefaultConf

    Private Sub Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Sets the icon image
        Me.QuestionIcon.Image = System.Drawing.SystemIcons.Question.ToBitmap()
    End Sub

    Private Sub Yes_Button_Click(sender As Object, e As EventArgs) Handles Yes_Button.Click
        ' DialogResult is set before Close, so the closed form reports Yes to its caller.
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub No_Button_Click(sender As Object, e As EventArgs) Handles No_Button.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub


End Class
