' Declares the designer-managed half of the main window: the child controls, held in WithEvents
' fields so handler methods can attach to their events with Handles clauses, plus public fields
' that hold device and counter settings for the rest of the form's code. Disposal releases the
' designer component container before handing off to the base Form. The public fields take their
' language defaults (False, 0 or Nothing) until other code assigns them. The arrays carry port
' gains and rates separately from the controls that show them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its window handle and controls even
        ' if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The container also stays Nothing when no designer component needed one,
            ' hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The timer is a WinForms timer, so its Tick handler runs on the UI thread and can touch these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConfigure As System.Windows.Forms.Button
    Friend WithEvents lblOutMode As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown exposes Value as Decimal, so code reading it into Integer or Double fields
    ''' must convert it.
    ''' </summary>
    Friend WithEvents numUserID As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbOutMode As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbFaultReset As System.Windows.Forms.CheckBox
    Friend WithEvents cbXmitF1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbXmitTx As System.Windows.Forms.CheckBox
    Friend WithEvents cb24v As System.Windows.Forms.CheckBox
    Friend WithEvents cbSaveConfig As System.Windows.Forms.CheckBox
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents numFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInMode As System.Windows.Forms.Label
    Friend WithEvents cbInMode As System.Windows.Forms.ComboBox
    Friend WithEvents tblConfig As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Eight port numbers, each with an A and a B suffix, give sixteen labels here and sixteen
    ''' matching bCnfg buttons below.
    ''' </summary>
    Friend WithEvents lblMode2B As System.Windows.Forms.Label
    Friend WithEvents lblMode3B As System.Windows.Forms.Label
    Friend WithEvents lblMode4B As System.Windows.Forms.Label
    Friend WithEvents lblMode5B As System.Windows.Forms.Label
    Friend WithEvents lblMode6B As System.Windows.Forms.Label
    Friend WithEvents lblMode7B As System.Windows.Forms.Label
    Friend WithEvents lblMode8B As System.Windows.Forms.Label
    Friend WithEvents lblMode1B As System.Windows.Forms.Label
    Friend WithEvents lblMode1A As System.Windows.Forms.Label
    Friend WithEvents lblMode2A As System.Windows.Forms.Label
    Friend WithEvents lblMode3A As System.Windows.Forms.Label
    Friend WithEvents lblMode4A As System.Windows.Forms.Label
    Friend WithEvents lblMode5A As System.Windows.Forms.Label
    Friend WithEvents lblMode6A As System.Windows.Forms.Label
    Friend WithEvents lblMode7A As System.Windows.Forms.Label
    Friend WithEvents lblMode8A As System.Windows.Forms.Label
    Friend WithEvents bCnfg1B As System.Windows.Forms.Button
    Friend WithEvents bCnfg2B As System.Windows.Forms.Button
    Friend WithEvents bCnfg3B As System.Windows.Forms.Button
    Friend WithEvents bCnfg4B As System.Windows.Forms.Button
    Friend WithEvents bCnfg5B As System.Windows.Forms.Button
    Friend WithEvents bCnfg6B As System.Windows.Forms.Button
    Friend WithEvents bCnfg7B As System.Windows.Forms.Button
    Friend WithEvents bCnfg8B As System.Windows.Forms.Button
    Friend WithEvents bCnfg1A As System.Windows.Forms.Button
    Friend WithEvents bCnfg2A As System.Windows.Forms.Button
    Friend WithEvents bCnfg3A As System.Windows.Forms.Button
    Friend WithEvents bCnfg4A As System.Windows.Forms.Button
    Friend WithEvents bCnfg5A As System.Windows.Forms.Button
    Friend WithEvents bCnfg6A As System.Windows.Forms.Button
    Friend WithEvents bCnfg7A As System.Windows.Forms.Button
    Friend WithEvents bCnfg8A As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents cbADRaw As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblFirmware As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblHardware As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFaultCode As System.Windows.Forms.Label
    Friend WithEvents cbPort6SPAOCnfg As CheckBox
    Friend WithEvents cbPort5SPAOCnfg As CheckBox
    Friend WithEvents cbPort4SPAOCnfg As CheckBox
    Friend WithEvents cbPort3SPAOCnfg As CheckBox
    Friend WithEvents cbPort2SPAOCnfg As CheckBox
    Friend WithEvents Label20 As Label
    Friend WithEvents cbPort1SPAOCnfg As CheckBox
    Friend WithEvents cbDir1A As CheckBox
    Friend WithEvents cbDir1B As CheckBox
    Friend WithEvents cbDir3B As CheckBox
    Friend WithEvents cbDir3A As CheckBox

    ''' <summary>
    ''' These are public fields rather than properties, so any code holding the form can change them
    ''' with no validation or change notification.
    ''' </summary>
    Public IsEnhanced As Boolean
    Public DeviceString As String   'Cluster String

    ''' <summary>
    ''' Starts False, like every Boolean field here, until some code sets it.
    ''' </summary>
    Public SentConfig As Boolean

    'Counter Variables B-Cnt7 and Cnt8 off Port 2B and 4B Command
    Public CntSelectB As Boolean  'Decides if using Port A or B thru dipswitch
    ''' <summary>
    ''' Integers default to 0, so a setpoint of 0 cannot be told apart from one that was never
    ''' assigned.
    ''' </summary>
    Public CntSetPoint7 As Integer
    Public CntSetPoint8 As Integer
    Public CntOnOff7 As Boolean
    Public CntOnOff8 As Boolean
    Public CntReset7 As Boolean
    Public CntReset8 As Boolean
    Public CntRollOver7 As Boolean
    Public CntRollOver8 As Boolean
    Public CntOutLink7 As Boolean
    Public CntOutLink8 As Boolean

    ''' <summary>
    ''' This block mirrors the one above name for name, with a B suffix. Adding a counter setting to
    ''' one block means adding its match to the other.
    ''' </summary>
    Public CntSetPoint7B As Integer
    Public CntSetPoint8B As Integer
    Public CntOnOff7B As Boolean
    Public CntOnOff8B As Boolean
    Public CntReset7B As Boolean
    Public CntReset8B As Boolean
    Public CntRollOver7B As Boolean
    Public CntRollOver8B As Boolean
    Public CntOutLink7B As Boolean
    Public CntOutLink8B As Boolean

    ''' <summary>
    ''' Kp and Ki hold the 16 port gains, indexes 0 to 15. AmpLimit is declared without bounds and
    ''' stays Nothing until DefaultMainForm30 sizes it. They are three separate arrays, so a loop
    ''' over one must not assume the others are as long.
    ''' </summary>
    Public Kp(15) As Double, Ki(15) As Double
    Public AmpLimit() As Double
    ''' <summary>
    ''' Declared without a size, so it is Nothing until assigned. Any loop over it needs a null
    ''' check first.
    ''' </summary>
    Private TransmissionRates As Integer()
    ''' <summary>
    ''' Used with strI as text pieces. strP &amp; 1.5 &amp; strI &amp; 0.2 gives "PWMi - Kp: 1.5 Ki:
    ''' 0.2", with the Doubles formatted in the current culture.
    ''' </summary>
    Private Const strP As String = "PWMi - Kp: "
    Private Const strI As String = " Ki: "

End Class
