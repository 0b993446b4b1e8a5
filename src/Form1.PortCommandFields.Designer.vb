Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbDir6B As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir7B As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir8B As System.Windows.Forms.CheckBox
    Friend WithEvents nmCmd1B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd2B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd3B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd4B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd5B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd6B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd7B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd8B As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStat1B As System.Windows.Forms.Label
    Friend WithEvents lblStat2B As System.Windows.Forms.Label
    Friend WithEvents lblStat3B As System.Windows.Forms.Label
    Friend WithEvents lblStat4B As System.Windows.Forms.Label
    Friend WithEvents lblStat5B As System.Windows.Forms.Label
    Friend WithEvents lblStat6B As System.Windows.Forms.Label
    Friend WithEvents lblStat7B As System.Windows.Forms.Label
    Friend WithEvents lblStat8B As System.Windows.Forms.Label
    Friend WithEvents lblPin1B As System.Windows.Forms.Label
    Friend WithEvents lblPin2B As System.Windows.Forms.Label
    Friend WithEvents lblPin3B As System.Windows.Forms.Label
    Friend WithEvents lblPin4B As System.Windows.Forms.Label
    Friend WithEvents lblPin5B As System.Windows.Forms.Label
    Friend WithEvents lblPin6B As System.Windows.Forms.Label
    Friend WithEvents lblPin7B As System.Windows.Forms.Label
    Friend WithEvents lblPin8B As System.Windows.Forms.Label
    Friend WithEvents cbDir2A As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir4A As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir5A As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir6A As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir7A As System.Windows.Forms.CheckBox
    Friend WithEvents cbDir8A As System.Windows.Forms.CheckBox
    Friend WithEvents nmCmd1A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd2A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd3A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd4A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd5A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd6A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd7A As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCmd8A As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStat1A As System.Windows.Forms.Label
    Friend WithEvents lblStat2A As System.Windows.Forms.Label
End Class
