''' <summary>
''' The licence agreement shown at start-up while IAmAnExpert is False. The agreement text is a
''' placeholder.
''' </summary>
Public Class frmEULA

End Class
