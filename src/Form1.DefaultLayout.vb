' Resets the main form's port, mode, counter and transmission-rate controls to a starting state,
' then shapes them for one hardware ID. DefaultMainForm30 first clears the model-dependent labels
' and flags and refills the two mode combo boxes from one of two mode lists. It also zeroes the
' counter fields, rebuilds the shared Kp, Ki, AmpLimit and TransmissionRates values, and calls
' DefaultCANopenDelta. A second Select Case on the same ID then sets captions, button and checkbox
' availability, PortConfig entries and the transmission-rate controls for that model. Several
' controls, such as the bCnfg buttons, cbSensPw boxes, cbPortNHWCnfg combos and mode/frequency
' enables, are not reset first, so any branch that leaves them alone inherits whatever the
' previous call set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' TheHardwareID selects both the mode lists and the per-model branch below. Before either
	''' choice, the shared reset blanks all sixteen lblMode captions, so an ID that no branch names
	''' ends with empty captions.
	''' </summary>
	Sub DefaultMainForm30(ByVal TheHardwareID As Integer)
		'set the interface to default
		
		lblMode1A.Text = ""
		lblMode1B.Text = ""
		lblMode2A.Text = ""
		lblMode2B.Text = ""
		lblMode3A.Text = ""
		lblMode3B.Text = ""
		lblMode4A.Text = ""
		lblMode4B.Text = ""
		lblMode5A.Text = ""
		lblMode5B.Text = ""
		lblMode6A.Text = ""
		lblMode6B.Text = ""
		lblMode7A.Text = ""
		lblMode7B.Text = ""
		lblMode8A.Text = ""
		lblMode8B.Text = ""
		
		' The pin labels are blanked for every model, and no branch below writes them again.
		lblPin1A.Text = ""
		lblPin1B.Text = ""
		lblPin2A.Text = ""
		lblPin2B.Text = ""
		lblPin3A.Text = ""
		lblPin3B.Text = ""
		lblPin4A.Text = ""
		lblPin4B.Text = ""
		lblPin5A.Text = ""
		lblPin5B.Text = ""
		lblPin6A.Text = ""
		lblPin6B.Text = ""
		lblPin7A.Text = ""
		lblPin7B.Text = ""
		lblPin8A.Text = ""
		lblPin8B.Text = ""
		
		' All sixteen direction flags are cleared here, and no branch below sets any of them back
		' to True, so every model leaves this method with them all False.
		cbDir1A_Visible = False
		cbDir1B_Visible = False
		cbDir2A_Visible = False
		cbDir2B_Visible = False
		cbDir3A_Visible = False
		cbDir3B_Visible = False
		cbDir4A_Visible = False
		cbDir4B_Visible = False
		cbDir5A_Visible = False
		cbDir5B_Visible = False
		cbDir6A_Visible = False
		cbDir6B_Visible = False
		cbDir7A_Visible = False
		cbDir7B_Visible = False
		cbDir8A_Visible = False
		cbDir8B_Visible = False
		
		' The connect button, tab control and configure button are enabled for every ID; no branch
		' below disables them.
		tsConnect.Enabled = True
		
		TabControl1.Enabled = True
		' The group starts hidden and is shown only by the prototype, 2072, 3072, 5072SP and 6082
		' branches. Its Enabled value below is computed once from cbSensorPower's state at call
		' time, so a later change to that box does not update it from here.
		grpInputPowerCmd.Visible = False
		' Sensor power can be switched wherever the group shows, except where Sensor Power Control
		' is offered (CANopen 34044-1 and -2): there the group follows that box.
		grpInputPowerCmd.Enabled = cbSensorPower.Checked Or Not cbSensorPower.Enabled
		
		btnConfigure.Enabled = True
		
		' Clearing first keeps repeated calls from stacking a second copy of every mode entry in
		' each combo box.
		cbOutMode.Items.Clear()
		cbInMode.Items.Clear()
		
		
		Select Case TheHardwareID
			' ID_5072SP and ID 81 get the longer IDModes lists: three output modes and seven input
			' modes, including the analog ranges. Every other ID falls to Case Else.
			Case ID_5072SP, 81
				'detect hard configuration and correct the modes
				cbOutMode.Items.Add(IDModes.Disabled)
				cbOutMode.Items.Add(IDModes.OnOff)
				cbOutMode.Items.Add(IDModes.Percent)
				
				cbInMode.Items.Add(IDModes.Disabled)
				cbInMode.Items.Add(IDModes.Digital_Positive)
				cbInMode.Items.Add(IDModes.Digital_Ground)
				cbInMode.Items.Add(IDModes.Analog_4_to_20ma)
				cbInMode.Items.Add(IDModes.Analog_0_to_5v)
				cbInMode.Items.Add(IDModes.Analog_0_to_10v)
				cbInMode.Items.Add(IDModes.Analog_0_to_32v)
				
			' Any ID, including one no branch below names, gets four output modes and three input
			' modes here.
			Case Else
				cbOutMode.Items.Add(OutModes.Disabled)
				cbOutMode.Items.Add(OutModes.OnOff)
				cbOutMode.Items.Add(OutModes.Data)
				cbOutMode.Items.Add(OutModes.Percent)
				cbInMode.Items.Add(InModes.Disabled)
				cbInMode.Items.Add(InModes.Digital_Positive)
				cbInMode.Items.Add(InModes.Digital_Ground)
		End Select
		
		' Index 0 is the first entry added in either branch, so both boxes start on their Disabled
		' mode. Both lists are always filled above, so the index exists.
		cbOutMode.SelectedIndex = 0
		cbInMode.SelectedIndex = 0
		
		' The counter group starts hidden. Some branches hide it again, but none shows it, so it
		' is hidden on exit for every ID.
		grpCounterCnfg.Visible = False
		lblCnt7A.Enabled = False
		cbCnt7AOn.Enabled = False
		cbCnt7AReset.Enabled = False
		cbCnt7AOverFlow.Enabled = False
		cbCnt7AOutput.Enabled = False
		nmCnt7ASetPoint.Enabled = False
		lblCnt8A.Enabled = False
		cbCnt8AOn.Enabled = False
		cbCnt8AReset.Enabled = False
		cbCnt8AOverFlow.Enabled = False
		cbCnt8AOutput.Enabled = False
		nmCnt8ASetPoint.Enabled = False
		
		' The counter settings for channels 7 and 8 return to setpoint 0 with every flag off,
		' whatever the model.
		CntSetPoint7 = 0
		CntOnOff7 = False
		CntReset7 = False
		CntRollOver7 = False
		CntOutLink7 = False
		CntSetPoint8 = 0
		CntOnOff8 = False
		CntReset8 = False
		CntRollOver8 = False
		CntOutLink8 = False
		
		
		' The rate panel and its ten controls start disabled. Only the prototype, 2072, 5072SP,
		' 6082, 5072LM and 81 branches re-enable parts of it; the others leave it fully disabled.
		tlTransmissionRates.Enabled = False
		numTxDIGIN.Enabled = False
		numTxAD2.Enabled = False
		numTxAD3.Enabled = False
		numTxAD4.Enabled = False
		numTxAD5.Enabled = False
		lblTxDIGIN.Enabled = False
		lblTxAD2.Enabled = False
		lblTxAD3.Enabled = False
		lblTxAD4.Enabled = False
		lblTxAD5.Enabled = False
		
		'default delta configuration
		DefaultCANopenDelta()
		
		' The loop writes indices 0 to 7, so Kp and Ki must each have an upper bound of at least
		' 7, or this throws IndexOutOfRangeException.
		For i As Integer = 0 To 7
			Kp(i) = 0
			Ki(i) = 0
		Next
		
		' ReDim without Preserve builds a new two-element array (indices 0 and 1), dropping any
		' earlier limits before both are set to 10.
		ReDim AmpLimit(1)
		AmpLimit(0) = 10
		AmpLimit(1) = 10
		
		' This is again a fresh array, with five entries for indices 0 to 4. The order is digital
		' inputs, then analog inputs 2 to 5, matching the numTx controls below.
		ReDim TransmissionRates(4)
		TransmissionRates(0) = 5 '5 periods : digital inputs
		TransmissionRates(1) = 5 '5 periods : analog input 2
		TransmissionRates(2) = 5 '5 periods : analog input 3
		TransmissionRates(3) = 5 '5 periods : analog input 4
		TransmissionRates(4) = 5 '5 periods : analog input 5
		
		' The controls show ten times the stored count, so each default of 5 appears as 50. Each
		' control's Minimum and Maximum must allow 50, or setting Value throws.
		numTxDIGIN.Value = TransmissionRates(0) * 10
		numTxAD2.Value = TransmissionRates(1) * 10
		numTxAD3.Value = TransmissionRates(2) * 10
		numTxAD4.Value = TransmissionRates(3) * 10
		numTxAD5.Value = TransmissionRates(4) * 10
		
		' Select Case runs only the first Case whose value matches. An ID listed in two Case lines
		' reaches only the earlier one, so the order of the branches matters.
		Select Case TheHardwareID
			' The prototype is split into outputs on ports 1 to 4 and inputs on ports 5 to 8, with
			' both mode boxes and the frequency control available.
			Case ID_PROTOTYPE '= 1
				lblOutMode.Enabled = True
				cbOutMode.Enabled = True
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Output 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Output 4B"
				lblMode5A.Text = "Input 5A"
				lblMode5B.Text = "Input 5B"
				lblMode6A.Text = "Input 6A"
				lblMode6B.Text = "Input 6B"
				lblMode7A.Text = "Input 7A"
				lblMode7B.Text = "Input 7B"
				lblMode8A.Text = "Input 8A"
				lblMode8B.Text = "Input 8B"
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = True
				bCnfg5B.Enabled = True
				bCnfg6A.Enabled = True
				bCnfg6B.Enabled = True
				bCnfg7A.Enabled = True
				bCnfg7B.Enabled = True
				bCnfg8A.Enabled = True
				bCnfg8B.Enabled = True
				grpInputPowerCmd.Text = "Sensor Power"
				grpInputPowerCmd.Visible = True
				' All sixteen PortConfig entries, indices 0 to 15, are written by each non-empty
				' branch. This branch sets them all to 0.
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				' Sensor power can be switched only on the input ports 5 to 8 here.
				cbSensPw1.Enabled = False
				cbSensPw2.Enabled = False
				cbSensPw3.Enabled = False
				cbSensPw4.Enabled = False
				cbSensPw5.Enabled = True
				cbSensPw6.Enabled = True
				cbSensPw7.Enabled = True
				cbSensPw8.Enabled = True
				' Only the digital-input rate and analog rates 4 and 5 are editable for this
				' model; rates 2 and 3 stay disabled.
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = False
				numTxAD3.Enabled = False
				numTxAD4.Enabled = True
				numTxAD5.Enabled = True
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = False
				lblTxAD3.Enabled = False
				lblTxAD4.Enabled = True
				lblTxAD5.Enabled = True
				' Setting SelectedIndex to 0 needs each port combo to hold at least one item, or
				' it throws ArgumentOutOfRangeException.
				cbPort1HWCnfg.SelectedIndex = 0
				cbPort2HWCnfg.SelectedIndex = 0
				cbPort3HWCnfg.SelectedIndex = 0
				cbPort4HWCnfg.SelectedIndex = 0
				cbPort5HWCnfg.SelectedIndex = 0
				cbPort6HWCnfg.SelectedIndex = 0
				cbPort7HWCnfg.SelectedIndex = 0
				cbPort8HWCnfg.SelectedIndex = 0
				' Ports 5 to 8 lose hardware selection here. The Enabled state of ports 1 to 4's
				' combos is not set in this method, so it stays as it was.
				cbPort5HWCnfg.Enabled = False
				cbPort6HWCnfg.Enabled = False
				cbPort7HWCnfg.Enabled = False
				cbPort8HWCnfg.Enabled = False
				
			' The 2072 is all inputs. The output-mode box and frequency are disabled, while every
			' config button, sensor-power box and rate control is enabled. The port hardware
			' combos are left untouched.
			Case ID_2072 '2
				lblOutMode.Enabled = False
				cbOutMode.Enabled = False
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				numFreq.Enabled = False
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Input 1A"
				lblMode1B.Text = "Input 1B"
				lblMode2A.Text = "Input 2A"
				lblMode2B.Text = "Input 2B"
				lblMode3A.Text = "Input 3A"
				lblMode3B.Text = "Input 3B"
				lblMode4A.Text = "Input 4A"
				lblMode4B.Text = "Input 4B"
				lblMode5A.Text = "Input 5A"
				lblMode5B.Text = "Input 5B"
				lblMode6A.Text = "Input 6A"
				lblMode6B.Text = "Input 6B"
				lblMode7A.Text = "Input 7A"
				lblMode7B.Text = "Input 7B"
				lblMode8A.Text = "Input 8A"
				lblMode8B.Text = "Input 8B"
				' Only this branch touches lblCommandA and lblCommandB. Nothing in this method makes them
				' visible again; ShowHidePorts sets them for every part.
				lblCommandA.Visible = False
				lblCommandB.Visible = False
				grpInputPowerCmd.Text = "Sensor Power"
				grpInputPowerCmd.Visible = True
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = True
				bCnfg5B.Enabled = True
				bCnfg6A.Enabled = True
				bCnfg6B.Enabled = True
				bCnfg7A.Enabled = True
				bCnfg7B.Enabled = True
				bCnfg8A.Enabled = True
				bCnfg8B.Enabled = True
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				cbSensPw1.Enabled = True
				cbSensPw2.Enabled = True
				cbSensPw3.Enabled = True
				cbSensPw4.Enabled = True
				cbSensPw5.Enabled = True
				cbSensPw6.Enabled = True
				cbSensPw7.Enabled = True
				cbSensPw8.Enabled = True
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = True
				numTxAD3.Enabled = True
				numTxAD4.Enabled = True
				numTxAD5.Enabled = True
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = True
				lblTxAD3.Enabled = True
				lblTxAD4.Enabled = True
				lblTxAD5.Enabled = True
				
			' The 4072 is all outputs. The input-mode box is disabled and the output-mode box and
			' frequency are enabled.
			Case ID_4072 '3
				lblOutMode.Enabled = True
				cbOutMode.Enabled = True
				lblInMode.Enabled = False
				cbInMode.Enabled = False
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				'set hardware to output all
				PortConfig(0) = 1
				PortConfig(4) = 1
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Output 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Output 4B"
				lblMode5A.Text = "Output 5A"
				lblMode5B.Text = "Output 5B"
				lblMode6A.Text = "Output 6A"
				lblMode6B.Text = "Output 6B"
				lblMode7A.Text = "Output 7A"
				lblMode7B.Text = "Output 7B"
				lblMode8A.Text = "Output 8A"
				lblMode8B.Text = "Output 8B"
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = True
				bCnfg5B.Enabled = True
				bCnfg6A.Enabled = True
				bCnfg6B.Enabled = True
				bCnfg7A.Enabled = True
				bCnfg7B.Enabled = True
				bCnfg8A.Enabled = True
				bCnfg8B.Enabled = True
				grpCounterCnfg.Visible = False
				grpInputPowerCmd.Visible = False
				' Only this branch disables grpInputPowerCmd. The reset above enables it again
				' for the next model.
				grpInputPowerCmd.Enabled = False
				' Only entries 0 and 4 get 1; the rest are 0. The same two indices are set early
				' in this branch with the same value.
				PortConfig(0) = 1
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 1
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				' All eight hardware combos are reset to their first entry, and ports 5 to 8 are
				' enabled for selection. The prototype branch disables those same four.
				cbPort1HWCnfg.SelectedIndex = 0
				cbPort2HWCnfg.SelectedIndex = 0
				cbPort3HWCnfg.SelectedIndex = 0
				cbPort4HWCnfg.SelectedIndex = 0
				cbPort5HWCnfg.SelectedIndex = 0
				cbPort6HWCnfg.SelectedIndex = 0
				cbPort7HWCnfg.SelectedIndex = 0
				cbPort8HWCnfg.SelectedIndex = 0
				cbPort5HWCnfg.Enabled = True
				cbPort6HWCnfg.Enabled = True
				cbPort7HWCnfg.Enabled = True
				cbPort8HWCnfg.Enabled = True
				
			' The 6032 is labelled all outputs, but its config buttons for 1B and 3B are disabled.
			' The sensor-power boxes and port hardware combos are not touched by this branch.
			Case ID_6032 '4
				lblOutMode.Enabled = True
				cbOutMode.Enabled = True
				lblInMode.Enabled = False
				cbInMode.Enabled = False
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				'set hardware to output all
				PortConfig(0) = 1
				PortConfig(1) = 1
				PortConfig(4) = 1
				PortConfig(5) = 1
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Output 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Output 4B"
				lblMode5A.Text = "Output 5A"
				lblMode5B.Text = "Output 5B"
				lblMode6A.Text = "Output 6A"
				lblMode6B.Text = "Output 6B"
				lblMode7A.Text = "Output 7A"
				lblMode7B.Text = "Output 7B"
				lblMode8A.Text = "Output 8A"
				lblMode8B.Text = "Output 8B"
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = False
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = False
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = True
				bCnfg5B.Enabled = True
				bCnfg6A.Enabled = True
				bCnfg6B.Enabled = True
				bCnfg7A.Enabled = True
				bCnfg7B.Enabled = True
				bCnfg8A.Enabled = True
				bCnfg8B.Enabled = True
				grpCounterCnfg.Visible = False
				grpInputPowerCmd.Visible = False
				' Entries 0, 1, 4 and 5 get 1 and the other twelve get 0.
				PortConfig(0) = 1
				PortConfig(1) = 1
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 1
				PortConfig(5) = 1
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
			' For the 8072 both mode boxes are disabled while frequency stays enabled. Only the
			' config buttons for 1A and 3A can be used.
			Case ID_8072 '5
				lblOutMode.Enabled = False
				cbOutMode.Enabled = False
				lblInMode.Enabled = False
				cbInMode.Enabled = False
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				PortConfig(0) = 1
				PortConfig(4) = 1
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Output 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Output 4B"
				lblMode5A.Text = "Output 5A"
				lblMode5B.Text = "Output 5B"
				lblMode6A.Text = "Output 6A"
				lblMode6B.Text = "Output 6B"
				lblMode7A.Text = "Output 7A"
				lblMode7B.Text = "Output 7B"
				lblMode8A.Text = "Output 8A"
				lblMode8B.Text = "Output 8B"
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = False
				bCnfg2A.Enabled = False
				bCnfg2B.Enabled = False
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = False
				bCnfg4A.Enabled = False
				bCnfg4B.Enabled = False
				bCnfg5A.Enabled = False
				bCnfg5B.Enabled = False
				bCnfg6A.Enabled = False
				bCnfg6B.Enabled = False
				bCnfg7A.Enabled = False
				bCnfg7B.Enabled = False
				bCnfg8A.Enabled = False
				bCnfg8B.Enabled = False
				grpCounterCnfg.Visible = False
				grpInputPowerCmd.Visible = False
				' Every one of the sixteen entries is 1 for this model, unlike the other branches,
				' which mix 1 and 0 or use 0 throughout.
				PortConfig(0) = 1
				PortConfig(1) = 1
				PortConfig(2) = 1
				PortConfig(3) = 1
				PortConfig(4) = 1
				PortConfig(5) = 1
				PortConfig(6) = 1
				PortConfig(7) = 1
				PortConfig(8) = 1
				PortConfig(9) = 1
				PortConfig(10) = 1
				PortConfig(11) = 1
				PortConfig(12) = 1
				PortConfig(13) = 1
				PortConfig(14) = 1
				PortConfig(15) = 1
				' The port hardware combos return to their first entry, but their Enabled state is
				' left as the previous call set it.
				cbPort1HWCnfg.SelectedIndex = 0
				cbPort2HWCnfg.SelectedIndex = 0
				cbPort3HWCnfg.SelectedIndex = 0
				cbPort4HWCnfg.SelectedIndex = 0
				cbPort5HWCnfg.SelectedIndex = 0
				cbPort6HWCnfg.SelectedIndex = 0
				cbPort7HWCnfg.SelectedIndex = 0
				cbPort8HWCnfg.SelectedIndex = 0
				
				
			' The 3072 alternates per port: each A side is an output and each B side an input. The
			' power group is captioned "Switched Power" rather than "Sensor Power". The rate panel
			' stays disabled from the reset.
			Case ID_3072 '7
				lblOutMode.Enabled = False
				cbOutMode.Enabled = False
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				numFreq.Enabled = False
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Input 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Input 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Input 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Input 4B"
				lblMode5A.Text = "Output 5A"
				lblMode5B.Text = "Input 5B"
				lblMode6A.Text = "Output 6A"
				lblMode6B.Text = "Input 6B"
				lblMode7A.Text = "Output 7A"
				lblMode7B.Text = "Input 7B"
				lblMode8A.Text = "Output 8A"
				lblMode8B.Text = "Input 8B"
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = True
				bCnfg5B.Enabled = True
				bCnfg6A.Enabled = True
				bCnfg6B.Enabled = True
				bCnfg7A.Enabled = True
				bCnfg7B.Enabled = True
				bCnfg8A.Enabled = True
				bCnfg8B.Enabled = True
				grpInputPowerCmd.Text = "Switched Power"
				grpInputPowerCmd.Visible = True
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				cbSensPw1.Enabled = True
				cbSensPw2.Enabled = True
				cbSensPw3.Enabled = True
				cbSensPw4.Enabled = True
				cbSensPw5.Enabled = True
				cbSensPw6.Enabled = True
				cbSensPw7.Enabled = True
				cbSensPw8.Enabled = True
				
			' The 5072SP uses ports 1 and 2 as outputs and ports 3 and 4 as inputs. Ports 5 to 8
			' get blank captions and disabled config buttons.
			Case ID_5072SP '41
				lblOutMode.Enabled = True
				cbOutMode.Enabled = True
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Input 3A"
				lblMode3B.Text = "Input 3B"
				lblMode4A.Text = "Input 4A"
				lblMode4B.Text = "Input 4B"
				lblMode5A.Text = ""
				lblMode5B.Text = ""
				lblMode6A.Text = ""
				lblMode6B.Text = ""
				lblMode7A.Text = ""
				lblMode7B.Text = ""
				lblMode8A.Text = ""
				lblMode8B.Text = ""
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = False
				bCnfg5B.Enabled = False
				bCnfg6A.Enabled = False
				bCnfg6B.Enabled = False
				bCnfg7A.Enabled = False
				bCnfg7B.Enabled = False
				bCnfg8A.Enabled = False
				bCnfg8B.Enabled = False
				grpInputPowerCmd.Text = "Sensor Power"
				grpInputPowerCmd.Visible = True
				' This is the only line in the method that touches tblInputPowerCmd, and nothing
				' here hides it again for other models.
				tblInputPowerCmd.Visible = True
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				cbSensPw1.Enabled = False '2 wires only "+" can be connected - automatically 1A is connected
				cbSensPw2.Enabled = False '2 wires only "-" can be connected - automatically 2A is connected
				cbSensPw3.Enabled = True
				cbSensPw4.Enabled = True
				cbSensPw5.Enabled = False
				cbSensPw6.Enabled = False
				cbSensPw7.Enabled = False
				cbSensPw8.Enabled = False
				' Same rate layout as the prototype: digital inputs and analog rates 4 and 5 are
				' editable, rates 2 and 3 are not.
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = False
				numTxAD3.Enabled = False
				numTxAD4.Enabled = True
				numTxAD5.Enabled = True
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = False
				lblTxAD3.Enabled = False
				lblTxAD4.Enabled = True
				lblTxAD5.Enabled = True
				cbPort1HWCnfg.SelectedIndex = 0
				cbPort2HWCnfg.SelectedIndex = 0
				cbPort3HWCnfg.SelectedIndex = 0
				cbPort4HWCnfg.SelectedIndex = 0
				cbPort5HWCnfg.SelectedIndex = 0
				cbPort6HWCnfg.SelectedIndex = 0
				cbPort7HWCnfg.SelectedIndex = 0
				cbPort8HWCnfg.SelectedIndex = 0
				
				' Hardware selection is offered only on the two output ports, 1 and 2.
				cbPort1HWCnfg.Enabled = True
				cbPort2HWCnfg.Enabled = True
				cbPort3HWCnfg.Enabled = False
				cbPort4HWCnfg.Enabled = False
				cbPort5HWCnfg.Enabled = False
				cbPort6HWCnfg.Enabled = False
				cbPort7HWCnfg.Enabled = False
				cbPort8HWCnfg.Enabled = False
				
				' The SP combos are reset to their first entry on all eight ports but are enabled
				' only for input ports 3 and 4. Each combo must already hold at least one item for
				' index 0 to be valid.
				cbPort1SPCnfg.SelectedIndex = 0
				cbPort2SPCnfg.SelectedIndex = 0
				cbPort3SPCnfg.SelectedIndex = 0
				cbPort4SPCnfg.SelectedIndex = 0
				cbPort5SPCnfg.SelectedIndex = 0
				cbPort6SPCnfg.SelectedIndex = 0
				cbPort7SPCnfg.SelectedIndex = 0
				cbPort8SPCnfg.SelectedIndex = 0
				
				cbPort1SPCnfg.Enabled = False
				cbPort2SPCnfg.Enabled = False
				cbPort3SPCnfg.Enabled = True
				cbPort4SPCnfg.Enabled = True
				cbPort5SPCnfg.Enabled = False
				cbPort6SPCnfg.Enabled = False
				cbPort7SPCnfg.Enabled = False
				cbPort8SPCnfg.Enabled = False
				
				' All eight SPAO boxes are unchecked, and only ports 3 and 4 can change them,
				' matching the SP combos above.
				cbPort1SPAOCnfg.Checked = False
				cbPort2SPAOCnfg.Checked = False
				cbPort3SPAOCnfg.Checked = False
				cbPort4SPAOCnfg.Checked = False
				cbPort5SPAOCnfg.Checked = False
				cbPort6SPAOCnfg.Checked = False
				cbPort7SPAOCnfg.Checked = False
				cbPort8SPAOCnfg.Checked = False
				
				cbPort1SPAOCnfg.Enabled = False
				cbPort2SPAOCnfg.Enabled = False
				cbPort3SPAOCnfg.Enabled = True
				cbPort4SPAOCnfg.Enabled = True
				cbPort5SPAOCnfg.Enabled = False
				cbPort6SPAOCnfg.Enabled = False
				cbPort7SPAOCnfg.Enabled = False
				cbPort8SPAOCnfg.Enabled = False
				
			' The 6082 has inputs on ports 1 to 4 only. Its rate layout is the reverse of the
			' prototype and 5072SP: digital inputs and analog rates 2 and 3 are editable, and
			' rates 4 and 5 are disabled. The port hardware combos are left untouched.
			Case ID_6082 '42
				lblOutMode.Enabled = False
				cbOutMode.Enabled = False
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				numFreq.Enabled = False
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Input 1A"
				lblMode1B.Text = "Input 1B"
				lblMode2A.Text = "Input 2A"
				lblMode2B.Text = "Input 2B"
				lblMode3A.Text = "Input 3A"
				lblMode3B.Text = "Input 3B"
				lblMode4A.Text = "Input 4A"
				lblMode4B.Text = "Input 4B"
				lblMode5A.Text = ""
				lblMode5B.Text = ""
				lblMode6A.Text = ""
				lblMode6B.Text = ""
				lblMode7A.Text = ""
				lblMode7B.Text = ""
				lblMode8A.Text = ""
				lblMode8B.Text = ""
				grpInputPowerCmd.Text = "Sensor Power"
				grpInputPowerCmd.Visible = True
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = False
				bCnfg5B.Enabled = False
				bCnfg6A.Enabled = False
				bCnfg6B.Enabled = False
				bCnfg7A.Enabled = False
				bCnfg7B.Enabled = False
				bCnfg8A.Enabled = False
				bCnfg8B.Enabled = False
				
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				' Sensor power is switchable on the four used ports, 1 to 4, and disabled on 5 to
				' 8.
				cbSensPw1.Enabled = True
				cbSensPw2.Enabled = True
				cbSensPw3.Enabled = True
				cbSensPw4.Enabled = True
				cbSensPw5.Enabled = False
				cbSensPw6.Enabled = False
				cbSensPw7.Enabled = False
				cbSensPw8.Enabled = False
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = True
				numTxAD3.Enabled = True
				numTxAD4.Enabled = False
				numTxAD5.Enabled = False
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = True
				lblTxAD3.Enabled = True
				lblTxAD4.Enabled = False
				lblTxAD5.Enabled = False
				
			' For the 5072LM, every user choice is locked: both mode boxes, frequency and all
			' sixteen config buttons are disabled. Ports 1 to 4 are shown as outputs.
			Case ID_5072LM '45
				lblOutMode.Enabled = False
				cbOutMode.Enabled = False
				lblInMode.Enabled = False
				cbInMode.Enabled = False
				numFreq.Enabled = False
				lblFreq.Enabled = numFreq.Enabled
				
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Output 3A"
				lblMode3B.Text = "Output 3B"
				lblMode4A.Text = "Output 4A"
				lblMode4B.Text = "Output 4B"
				lblMode5A.Text = ""
				lblMode5B.Text = ""
				lblMode6A.Text = ""
				lblMode6B.Text = ""
				lblMode7A.Text = ""
				lblMode7B.Text = ""
				lblMode8A.Text = ""
				lblMode8B.Text = ""
				
				bCnfg1A.Enabled = False
				bCnfg1B.Enabled = False
				bCnfg2A.Enabled = False
				bCnfg2B.Enabled = False
				bCnfg3A.Enabled = False
				bCnfg3B.Enabled = False
				bCnfg4A.Enabled = False
				bCnfg4B.Enabled = False
				bCnfg5A.Enabled = False
				bCnfg5B.Enabled = False
				bCnfg6A.Enabled = False
				bCnfg6B.Enabled = False
				bCnfg7A.Enabled = False
				bCnfg7B.Enabled = False
				bCnfg8A.Enabled = False
				bCnfg8B.Enabled = False
				grpCounterCnfg.Visible = False
				grpInputPowerCmd.Visible = False
				
				' The first eight entries take 11 and the last eight take 0.
				PortConfig(0) = 11
				PortConfig(1) = 11
				PortConfig(2) = 11
				PortConfig(3) = 11
				PortConfig(4) = 11
				PortConfig(5) = 11
				PortConfig(6) = 11
				PortConfig(7) = 11
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				
				' Digital inputs and analog rates 2 and 3 are editable. Unlike other models, the
				' defaults written earlier are then replaced by the fixed values below.
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = True
				numTxAD3.Enabled = True
				numTxAD4.Enabled = False
				numTxAD5.Enabled = False
				
				' TransmissionRates follows the controls through numTx_ValueChanged. Both 50
				' and 0 must lie within each NumericUpDown's Minimum and Maximum, or setting Value
				' throws ArgumentOutOfRangeException.
				numTxDIGIN.Value = 50
				numTxAD2.Value = 0
				numTxAD3.Value = 0
				numTxAD4.Value = 0
				numTxAD5.Value = 0
				
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = True
				lblTxAD3.Enabled = True
				lblTxAD4.Enabled = False
				lblTxAD5.Enabled = False
				
			' ID_6072, 43 and 44 match here and do nothing else. They keep only the shared reset:
			' blank mode captions, a hidden power group, a disabled rate panel and all-zero Kp and
			' Ki. The other controls keep whatever the previous call left.
			Case ID_6072, 43, 44
				
			' ID 81 copies the 5072SP captions, config buttons and sensor-power boxes, but hides
			' the power group. Its rate controls follow the 5072LM branch. It also leaves the port
			' hardware, SP and SPAO controls untouched.
			Case 81
				lblOutMode.Enabled = True
				cbOutMode.Enabled = True
				lblInMode.Enabled = True
				cbInMode.Enabled = True
				cbSensPw1.Enabled = False '2 wires only "+" can be connected - automatically 1A is connected
				cbSensPw2.Enabled = False '2 wires only "-" can be connected - automatically 2A is connected
				cbSensPw3.Enabled = True
				cbSensPw4.Enabled = True
				cbSensPw5.Enabled = False
				cbSensPw6.Enabled = False
				cbSensPw7.Enabled = False
				cbSensPw8.Enabled = False
				numFreq.Enabled = True
				lblFreq.Enabled = numFreq.Enabled
				lblMode1A.Text = "Output 1A"
				lblMode1B.Text = "Output 1B"
				lblMode2A.Text = "Output 2A"
				lblMode2B.Text = "Output 2B"
				lblMode3A.Text = "Input 3A"
				lblMode3B.Text = "Input 3B"
				lblMode4A.Text = "Input 4A"
				lblMode4B.Text = "Input 4B"
				lblMode5A.Text = ""
				lblMode5B.Text = ""
				lblMode6A.Text = ""
				lblMode6B.Text = ""
				lblMode7A.Text = ""
				lblMode7B.Text = ""
				lblMode8A.Text = ""
				lblMode8B.Text = ""
				bCnfg1A.Enabled = True
				bCnfg1B.Enabled = True
				bCnfg2A.Enabled = True
				bCnfg2B.Enabled = True
				bCnfg3A.Enabled = True
				bCnfg3B.Enabled = True
				bCnfg4A.Enabled = True
				bCnfg4B.Enabled = True
				bCnfg5A.Enabled = False
				bCnfg5B.Enabled = False
				bCnfg6A.Enabled = False
				bCnfg6B.Enabled = False
				bCnfg7A.Enabled = False
				bCnfg7B.Enabled = False
				bCnfg8A.Enabled = False
				bCnfg8B.Enabled = False
				grpCounterCnfg.Visible = False
				grpInputPowerCmd.Visible = False
				
				' All sixteen entries are 0 for this ID, as for the 5072SP.
				PortConfig(0) = 0
				PortConfig(1) = 0
				PortConfig(2) = 0
				PortConfig(3) = 0
				PortConfig(4) = 0
				PortConfig(5) = 0
				PortConfig(6) = 0
				PortConfig(7) = 0
				PortConfig(8) = 0
				PortConfig(9) = 0
				PortConfig(10) = 0
				PortConfig(11) = 0
				PortConfig(12) = 0
				PortConfig(13) = 0
				PortConfig(14) = 0
				PortConfig(15) = 0
				
				' The digital-input and analog 2 and 3 rate controls are enabled before the fixed
				' values below replace the earlier defaults of 50.
				tlTransmissionRates.Enabled = True
				numTxDIGIN.Enabled = True
				numTxAD2.Enabled = True
				numTxAD3.Enabled = True
				numTxAD4.Enabled = False
				numTxAD5.Enabled = False
				
				' Same override as the 5072LM branch. The values must lie within each
				' control's Minimum and Maximum.
				numTxDIGIN.Value = 50
				numTxAD2.Value = 0
				numTxAD3.Value = 0
				numTxAD4.Value = 0
				numTxAD5.Value = 0
				
				lblTxDIGIN.Enabled = True
				lblTxAD2.Enabled = True
				lblTxAD3.Enabled = True
				lblTxAD4.Enabled = False
				lblTxAD5.Enabled = False
				
		End Select
	End Sub
End Class
