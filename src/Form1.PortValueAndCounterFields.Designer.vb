Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblStat3A As System.Windows.Forms.Label

    Friend WithEvents lblStat4A As System.Windows.Forms.Label

    Friend WithEvents lblStat5A As System.Windows.Forms.Label

    Friend WithEvents lblStat6A As System.Windows.Forms.Label

    Friend WithEvents lblStat7A As System.Windows.Forms.Label

    Friend WithEvents lblStat8A As System.Windows.Forms.Label

    Friend WithEvents lblValue1A As System.Windows.Forms.Label

    Friend WithEvents lblValue2A As System.Windows.Forms.Label

    Friend WithEvents lblValue3A As System.Windows.Forms.Label

    Friend WithEvents lblValue4A As System.Windows.Forms.Label

    Friend WithEvents lblValue5A As System.Windows.Forms.Label

    Friend WithEvents lblValue6A As System.Windows.Forms.Label

    Friend WithEvents lblValue7A As System.Windows.Forms.Label

    Friend WithEvents lblValue1B As System.Windows.Forms.Label

    Friend WithEvents lblValue2B As System.Windows.Forms.Label

    Friend WithEvents lblValue3B As System.Windows.Forms.Label

    Friend WithEvents lblValue4B As System.Windows.Forms.Label

    Friend WithEvents lblValue5B As System.Windows.Forms.Label

    Friend WithEvents lblValue6B As System.Windows.Forms.Label

    Friend WithEvents lblValue7B As System.Windows.Forms.Label

    Friend WithEvents lblValue8A As System.Windows.Forms.Label

    Friend WithEvents lblPin8A As System.Windows.Forms.Label

    Friend WithEvents lblValue8B As System.Windows.Forms.Label

    Friend WithEvents lblPinValue As System.Windows.Forms.Label

    Friend WithEvents Label80 As System.Windows.Forms.Label

    Friend WithEvents Label81 As System.Windows.Forms.Label

    Friend WithEvents Label82 As System.Windows.Forms.Label

    Friend WithEvents lblCommandB As Label
    Friend WithEvents lblDirectB As Label
    Friend WithEvents tblCounterCnfg As TableLayoutPanel
    Friend WithEvents cbCnt8AOn As CheckBox
    Friend WithEvents cbCnt8AReset As CheckBox
    Friend WithEvents cbCnt7AOverFlow As CheckBox
    Friend WithEvents cbCnt7AReset As CheckBox
    Friend WithEvents cbCnt7AOn As CheckBox
    Friend WithEvents cbCnt7AOutput As CheckBox
    Friend WithEvents cbCnt8AOutput As CheckBox
    Friend WithEvents cbCnt8AOverFlow As CheckBox
    Friend WithEvents lblCnt7A As Label
    Friend WithEvents lblCnt8A As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents nmCnt7ASetPoint As NumericUpDown
    Friend WithEvents nmCnt8ASetPoint As NumericUpDown
    Friend WithEvents Label15 As Label
    Friend WithEvents tblInputPowerCmd As TableLayoutPanel
    Friend WithEvents cbSensPw5 As CheckBox
    Friend WithEvents cbSensPw6 As CheckBox
    Friend WithEvents cbSensPw2 As CheckBox
    Friend WithEvents cbSensPw1 As CheckBox
    Friend WithEvents cbSensPw3 As CheckBox
    Friend WithEvents cbSensPw4 As CheckBox
    Friend WithEvents cbSensPw8 As CheckBox
    Friend WithEvents cbSensPw7 As CheckBox
    Friend WithEvents tabSourceAddress As TabPage
    Friend WithEvents grpInputPowerCmd As GroupBox
    Friend WithEvents grpCounterCnfg As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label116 As Label
    Friend WithEvents tb40010 As ToolStripMenuItem
End Class
