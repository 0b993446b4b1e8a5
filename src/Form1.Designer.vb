Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnConfigure = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbXmitF1 = New System.Windows.Forms.CheckBox()
        Me.cbXmitTx = New System.Windows.Forms.CheckBox()
        Me.numUserID = New System.Windows.Forms.NumericUpDown()
        Me.cbOutMode = New System.Windows.Forms.ComboBox()
        Me.cbInMode = New System.Windows.Forms.ComboBox()
        Me.numFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblOutMode = New System.Windows.Forms.Label()
        Me.lblInMode = New System.Windows.Forms.Label()
        Me.lblFreq = New System.Windows.Forms.Label()
        Me.cb24v = New System.Windows.Forms.CheckBox()
        Me.cbADRaw = New System.Windows.Forms.CheckBox()
        Me.cbXmitF2 = New System.Windows.Forms.CheckBox()
        Me.cbFaultReset = New System.Windows.Forms.CheckBox()
        Me.cbSensorPower = New System.Windows.Forms.CheckBox()
        Me.cbSaveConfig = New System.Windows.Forms.CheckBox()
        Me.tblConfig = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMode8A = New System.Windows.Forms.Label()
        Me.bCnfg8A = New System.Windows.Forms.Button()
        Me.lblMode8B = New System.Windows.Forms.Label()
        Me.bCnfg8B = New System.Windows.Forms.Button()
        Me.lblMode7A = New System.Windows.Forms.Label()
        Me.bCnfg7A = New System.Windows.Forms.Button()
        Me.lblMode7B = New System.Windows.Forms.Label()
        Me.bCnfg7B = New System.Windows.Forms.Button()
        Me.bCnfg6B = New System.Windows.Forms.Button()
        Me.lblMode6B = New System.Windows.Forms.Label()
        Me.bCnfg6A = New System.Windows.Forms.Button()
        Me.lblMode6A = New System.Windows.Forms.Label()
        Me.lblMode5A = New System.Windows.Forms.Label()
        Me.bCnfg5A = New System.Windows.Forms.Button()
        Me.lblMode5B = New System.Windows.Forms.Label()
        Me.bCnfg5B = New System.Windows.Forms.Button()
        Me.bCnfg4B = New System.Windows.Forms.Button()
        Me.lblMode4B = New System.Windows.Forms.Label()
        Me.bCnfg4A = New System.Windows.Forms.Button()
        Me.lblMode4A = New System.Windows.Forms.Label()
        Me.lblMode3A = New System.Windows.Forms.Label()
        Me.bCnfg3A = New System.Windows.Forms.Button()
        Me.lblMode3B = New System.Windows.Forms.Label()
        Me.bCnfg3B = New System.Windows.Forms.Button()
        Me.bCnfg2B = New System.Windows.Forms.Button()
        Me.lblMode2B = New System.Windows.Forms.Label()
        Me.bCnfg2A = New System.Windows.Forms.Button()
        Me.lblMode2A = New System.Windows.Forms.Label()
        Me.lblMode1A = New System.Windows.Forms.Label()
        Me.bCnfg1A = New System.Windows.Forms.Button()
        Me.lblMode1B = New System.Windows.Forms.Label()
        Me.bCnfg1B = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabConfig = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tabPorts = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.tblPorts = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDirectA = New System.Windows.Forms.Label()
        Me.lblCommandA = New System.Windows.Forms.Label()
        Me.lblPinStat = New System.Windows.Forms.Label()
        Me.lblPinName = New System.Windows.Forms.Label()
        Me.lblPin7A = New System.Windows.Forms.Label()
        Me.lblPin6A = New System.Windows.Forms.Label()
        Me.lblPin5A = New System.Windows.Forms.Label()
        Me.lblPin4A = New System.Windows.Forms.Label()
        Me.lblPin3A = New System.Windows.Forms.Label()
        Me.lblPin2A = New System.Windows.Forms.Label()
        Me.lblPin1A = New System.Windows.Forms.Label()
        Me.cbDir2B = New System.Windows.Forms.CheckBox()
        Me.cbDir4B = New System.Windows.Forms.CheckBox()
        Me.cbDir5B = New System.Windows.Forms.CheckBox()
        Me.cbDir6B = New System.Windows.Forms.CheckBox()
        Me.cbDir7B = New System.Windows.Forms.CheckBox()
        Me.cbDir8B = New System.Windows.Forms.CheckBox()
        Me.nmCmd1B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd2B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd3B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd4B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd5B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd6B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd7B = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd8B = New System.Windows.Forms.NumericUpDown()
        Me.lblStat1B = New System.Windows.Forms.Label()
        Me.lblStat2B = New System.Windows.Forms.Label()
        Me.lblStat3B = New System.Windows.Forms.Label()
        Me.lblStat4B = New System.Windows.Forms.Label()
        Me.lblStat5B = New System.Windows.Forms.Label()
        Me.lblStat6B = New System.Windows.Forms.Label()
        Me.lblStat7B = New System.Windows.Forms.Label()
        Me.lblStat8B = New System.Windows.Forms.Label()
        Me.lblPin1B = New System.Windows.Forms.Label()
        Me.lblPin2B = New System.Windows.Forms.Label()
        Me.lblPin3B = New System.Windows.Forms.Label()
        Me.lblPin4B = New System.Windows.Forms.Label()
        Me.lblPin5B = New System.Windows.Forms.Label()
        Me.lblPin6B = New System.Windows.Forms.Label()
        Me.lblPin7B = New System.Windows.Forms.Label()
        Me.lblPin8B = New System.Windows.Forms.Label()
        Me.cbDir2A = New System.Windows.Forms.CheckBox()
        Me.cbDir4A = New System.Windows.Forms.CheckBox()
        Me.cbDir5A = New System.Windows.Forms.CheckBox()
        Me.cbDir6A = New System.Windows.Forms.CheckBox()
        Me.cbDir7A = New System.Windows.Forms.CheckBox()
        Me.cbDir8A = New System.Windows.Forms.CheckBox()
        Me.nmCmd1A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd2A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd3A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd4A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd5A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd6A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd7A = New System.Windows.Forms.NumericUpDown()
        Me.nmCmd8A = New System.Windows.Forms.NumericUpDown()
        Me.lblStat1A = New System.Windows.Forms.Label()
        Me.lblStat2A = New System.Windows.Forms.Label()
        Me.lblStat3A = New System.Windows.Forms.Label()
        Me.lblStat4A = New System.Windows.Forms.Label()
        Me.lblStat5A = New System.Windows.Forms.Label()
        Me.lblStat6A = New System.Windows.Forms.Label()
        Me.lblStat7A = New System.Windows.Forms.Label()
        Me.lblStat8A = New System.Windows.Forms.Label()
        Me.lblValue1A = New System.Windows.Forms.Label()
        Me.lblValue2A = New System.Windows.Forms.Label()
        Me.lblValue3A = New System.Windows.Forms.Label()
        Me.lblValue4A = New System.Windows.Forms.Label()
        Me.lblValue5A = New System.Windows.Forms.Label()
        Me.lblValue6A = New System.Windows.Forms.Label()
        Me.lblValue7A = New System.Windows.Forms.Label()
        Me.lblValue1B = New System.Windows.Forms.Label()
        Me.lblValue2B = New System.Windows.Forms.Label()
        Me.lblValue3B = New System.Windows.Forms.Label()
        Me.lblValue4B = New System.Windows.Forms.Label()
        Me.lblValue5B = New System.Windows.Forms.Label()
        Me.lblValue6B = New System.Windows.Forms.Label()
        Me.lblValue7B = New System.Windows.Forms.Label()
        Me.lblValue8A = New System.Windows.Forms.Label()
        Me.lblPin8A = New System.Windows.Forms.Label()
        Me.lblValue8B = New System.Windows.Forms.Label()
        Me.lblPinValue = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.lblCommandB = New System.Windows.Forms.Label()
        Me.lblDirectB = New System.Windows.Forms.Label()
        Me.cbDir1A = New System.Windows.Forms.CheckBox()
        Me.cbDir1B = New System.Windows.Forms.CheckBox()
        Me.cbDir3B = New System.Windows.Forms.CheckBox()
        Me.cbDir3A = New System.Windows.Forms.CheckBox()
        Me.grpCounterCnfg = New System.Windows.Forms.GroupBox()
        Me.tblCounterCnfg = New System.Windows.Forms.TableLayoutPanel()
        Me.cbCnt8AOn = New System.Windows.Forms.CheckBox()
        Me.cbCnt8AReset = New System.Windows.Forms.CheckBox()
        Me.cbCnt7AOverFlow = New System.Windows.Forms.CheckBox()
        Me.cbCnt7AReset = New System.Windows.Forms.CheckBox()
        Me.cbCnt7AOn = New System.Windows.Forms.CheckBox()
        Me.cbCnt7AOutput = New System.Windows.Forms.CheckBox()
        Me.cbCnt8AOutput = New System.Windows.Forms.CheckBox()
        Me.cbCnt8AOverFlow = New System.Windows.Forms.CheckBox()
        Me.lblCnt7A = New System.Windows.Forms.Label()
        Me.lblCnt8A = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nmCnt7ASetPoint = New System.Windows.Forms.NumericUpDown()
        Me.nmCnt8ASetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpInputPowerCmd = New System.Windows.Forms.GroupBox()
        Me.tblInputPowerCmd = New System.Windows.Forms.TableLayoutPanel()
        Me.cbSensPw5 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw6 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw2 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw1 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw3 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw4 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw8 = New System.Windows.Forms.CheckBox()
        Me.cbSensPw7 = New System.Windows.Forms.CheckBox()
        Me.tabData = New System.Windows.Forms.TabPage()
        Me.cbTempType = New System.Windows.Forms.ComboBox()
        Me.cbViewType = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDPLF2n5 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.lblDPLF2n1 = New System.Windows.Forms.Label()
        Me.lblDPLF2n2 = New System.Windows.Forms.Label()
        Me.lblDPLF2n3 = New System.Windows.Forms.Label()
        Me.lblDPLF2n4 = New System.Windows.Forms.Label()
        Me.lblDPLF2_CNFG1 = New System.Windows.Forms.Label()
        Me.lblDPLF2_CNFG2 = New System.Windows.Forms.Label()
        Me.lblDPLF2_BATT = New System.Windows.Forms.Label()
        Me.lblDPLF2_TEMP = New System.Windows.Forms.Label()
        Me.lblDPLF2_CNFG3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDPLFSC = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.lblDPLFd4 = New System.Windows.Forms.Label()
        Me.lblDPLFd3 = New System.Windows.Forms.Label()
        Me.lblDPLFd2 = New System.Windows.Forms.Label()
        Me.lblDPLFd1 = New System.Windows.Forms.Label()
        Me.lblDPLFd5 = New System.Windows.Forms.Label()
        Me.lblDPLFd7 = New System.Windows.Forms.Label()
        Me.lblDPLFd12 = New System.Windows.Forms.Label()
        Me.lblDPLFd11 = New System.Windows.Forms.Label()
        Me.lblDPLFd10 = New System.Windows.Forms.Label()
        Me.lblDPLFd9 = New System.Windows.Forms.Label()
        Me.lblDPLFd13 = New System.Windows.Forms.Label()
        Me.lblDPLFd14 = New System.Windows.Forms.Label()
        Me.lblDPLFd15 = New System.Windows.Forms.Label()
        Me.lblDPLFd16 = New System.Windows.Forms.Label()
        Me.lblDPLFd20 = New System.Windows.Forms.Label()
        Me.lblDPLFd24 = New System.Windows.Forms.Label()
        Me.lblDPLFd28 = New System.Windows.Forms.Label()
        Me.lblDPLFd27 = New System.Windows.Forms.Label()
        Me.lblDPLFd23 = New System.Windows.Forms.Label()
        Me.lblDPLFd19 = New System.Windows.Forms.Label()
        Me.lblDPLFd18 = New System.Windows.Forms.Label()
        Me.lblDPLFd17 = New System.Windows.Forms.Label()
        Me.lblDPLFd21 = New System.Windows.Forms.Label()
        Me.lblDPLFd22 = New System.Windows.Forms.Label()
        Me.lblDPLFd26 = New System.Windows.Forms.Label()
        Me.lblDPLFd25 = New System.Windows.Forms.Label()
        Me.lblDPLFb6 = New System.Windows.Forms.Label()
        Me.lblDPLFb8 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.tabCANopen = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.numRPDO5 = New System.Windows.Forms.NumericUpDown()
        Me.numRPDO4 = New System.Windows.Forms.NumericUpDown()
        Me.lblRPDO5 = New System.Windows.Forms.Label()
        Me.lblRPDO4 = New System.Windows.Forms.Label()
        Me.numRPDO3 = New System.Windows.Forms.NumericUpDown()
        Me.numRPDO2 = New System.Windows.Forms.NumericUpDown()
        Me.numRPDO1 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO10 = New System.Windows.Forms.NumericUpDown()
        Me.lblTPDO10 = New System.Windows.Forms.Label()
        Me.lblTPDO9 = New System.Windows.Forms.Label()
        Me.numTPDO9 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO8 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO7 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO5 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO2 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO6 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO4 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO3 = New System.Windows.Forms.NumericUpDown()
        Me.numTPDO1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTPDO8 = New System.Windows.Forms.Label()
        Me.lblTPDO7 = New System.Windows.Forms.Label()
        Me.lblTPDO6 = New System.Windows.Forms.Label()
        Me.lblTPDO5 = New System.Windows.Forms.Label()
        Me.lblTPDO4 = New System.Windows.Forms.Label()
        Me.lblTPDO3 = New System.Windows.Forms.Label()
        Me.lblRPDO3 = New System.Windows.Forms.Label()
        Me.lblRPDO2 = New System.Windows.Forms.Label()
        Me.lblTPDO2 = New System.Windows.Forms.Label()
        Me.lblTPDO1 = New System.Windows.Forms.Label()
        Me.lblRPDO1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOp = New System.Windows.Forms.Button()
        Me.btnPreOp = New System.Windows.Forms.Button()
        Me.numNodeID = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numInhibit = New System.Windows.Forms.NumericUpDown()
        Me.numHeartbeat = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.tabTxRates = New System.Windows.Forms.TabPage()
        Me.tlTransmissionRates = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTxAD5 = New System.Windows.Forms.Label()
        Me.lblTxAD4 = New System.Windows.Forms.Label()
        Me.lblTxAD3 = New System.Windows.Forms.Label()
        Me.lblTxAD2 = New System.Windows.Forms.Label()
        Me.lblTxDIGIN = New System.Windows.Forms.Label()
        Me.numTxAD5 = New System.Windows.Forms.NumericUpDown()
        Me.numTxAD4 = New System.Windows.Forms.NumericUpDown()
        Me.numTxAD3 = New System.Windows.Forms.NumericUpDown()
        Me.numTxAD2 = New System.Windows.Forms.NumericUpDown()
        Me.numTxDIGIN = New System.Windows.Forms.NumericUpDown()
        Me.tabSourceAddress = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cbSAReboot = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.numDestSA = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.numNewSA = New System.Windows.Forms.NumericUpDown()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.tabMisc = New System.Windows.Forms.TabPage()
        Me.bntResetEEPROM = New System.Windows.Forms.Button()
        Me.tabHWCnfg = New System.Windows.Forms.TabPage()
        Me.gpHWCnfg = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.tlpPortHWCnfg = New System.Windows.Forms.TableLayoutPanel()
        Me.cbPort8HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort7HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort6HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort5HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort4HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort3HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort2HWCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort1HWCnfg = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tabSPCnfg = New System.Windows.Forms.TabPage()
        Me.gpSPCnfg = New System.Windows.Forms.GroupBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbPort8SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort7SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort6SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort5SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort4SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort3SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.cbPort2SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbPort8SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort7SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort6SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort5SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort4SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort3SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort2SPCnfg = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbPort1SPCnfg = New System.Windows.Forms.ComboBox()
        Me.cbPort1SPAOCnfg = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbFactoryDefault = New System.Windows.Forms.CheckBox()
        Me.cbConfigSaved = New System.Windows.Forms.CheckBox()
        Me.cbAltConfig = New System.Windows.Forms.CheckBox()
        Me.cbNodeFault = New System.Windows.Forms.CheckBox()
        Me.cbNodeAlive = New System.Windows.Forms.CheckBox()
        Me.cbFaultCount = New System.Windows.Forms.CheckBox()
        Me.cbCmd58 = New System.Windows.Forms.CheckBox()
        Me.cbCmd57 = New System.Windows.Forms.CheckBox()
        Me.cbCmd56 = New System.Windows.Forms.CheckBox()
        Me.cbCmd55 = New System.Windows.Forms.CheckBox()
        Me.cbCmd54 = New System.Windows.Forms.CheckBox()
        Me.cbCmd53 = New System.Windows.Forms.CheckBox()
        Me.cbCmd52 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cbInvalidConfig = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblFirmware = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblHardware = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFaultCode = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBlock = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tb34044 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb40044 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb40010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsParttype = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsJ1939 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsDPLogic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCANopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsConnect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommuncationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommuncationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsConfigMod = New System.Windows.Forms.ToolStripButton()
        Me.tsSettings = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrRead = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblConfig.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabPorts.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tblPorts.SuspendLayout()
        CType(Me.nmCmd1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd3B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd4B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd5B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd6B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd7B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd8B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd1A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd3A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd4A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd5A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd6A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd7A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCmd8A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCounterCnfg.SuspendLayout()
        Me.tblCounterCnfg.SuspendLayout()
        CType(Me.nmCnt7ASetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCnt8ASetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInputPowerCmd.SuspendLayout()
        Me.tblInputPowerCmd.SuspendLayout()
        Me.tabData.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tabCANopen.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.numRPDO5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRPDO4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRPDO3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRPDO2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRPDO1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTPDO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.numNodeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInhibit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeartbeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTxRates.SuspendLayout()
        Me.tlTransmissionRates.SuspendLayout()
        CType(Me.numTxAD5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTxAD4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTxAD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTxAD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTxDIGIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSourceAddress.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numDestSA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numNewSA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMisc.SuspendLayout()
        Me.tabHWCnfg.SuspendLayout()
        Me.gpHWCnfg.SuspendLayout()
        Me.tlpPortHWCnfg.SuspendLayout()
        Me.tabSPCnfg.SuspendLayout()
        Me.gpSPCnfg.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 25
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(114, 26)
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'btnConfigure
        '
        Me.btnConfigure.AutoSize = True
        Me.btnConfigure.Enabled = False
        Me.btnConfigure.Location = New System.Drawing.Point(656, 597)
        Me.btnConfigure.Name = "btnConfigure"
        Me.btnConfigure.Size = New System.Drawing.Size(124, 32)
        Me.btnConfigure.TabIndex = 3
        Me.btnConfigure.Text = "Configure"
        Me.btnConfigure.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 252.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cbXmitF1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbXmitTx, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numUserID, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbOutMode, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbInMode, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.numFreq, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutMode, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInMode, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFreq, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cb24v, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbADRaw, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cbXmitF2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cbFaultReset, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbSensorPower, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cbSaveConfig, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(756, 93)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'cbXmitF1
        '
        Me.cbXmitF1.AutoSize = True
        Me.cbXmitF1.Location = New System.Drawing.Point(3, 26)
        Me.cbXmitF1.Name = "cbXmitF1"
        Me.cbXmitF1.Size = New System.Drawing.Size(147, 17)
        Me.cbXmitF1.TabIndex = 1
        Me.cbXmitF1.Text = "Enable Message [DPLF1]"
        Me.cbXmitF1.UseVisualStyleBackColor = True
        '
        'cbXmitTx
        '
        Me.cbXmitTx.AutoSize = True
        Me.cbXmitTx.Location = New System.Drawing.Point(3, 72)
        Me.cbXmitTx.Name = "cbXmitTx"
        Me.cbXmitTx.Size = New System.Drawing.Size(223, 17)
        Me.cbXmitTx.TabIndex = 1
        Me.cbXmitTx.Text = "Enable Messages [DPL-T1] and [DPL-T2]"
        Me.cbXmitTx.UseVisualStyleBackColor = True
        '
        'numUserID
        '
        Me.numUserID.Location = New System.Drawing.Point(570, 3)
        Me.numUserID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numUserID.Name = "numUserID"
        Me.numUserID.Size = New System.Drawing.Size(120, 20)
        Me.numUserID.TabIndex = 1
        '
        'cbOutMode
        '
        Me.cbOutMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOutMode.FormattingEnabled = True
        Me.cbOutMode.Location = New System.Drawing.Point(570, 26)
        Me.cbOutMode.Name = "cbOutMode"
        Me.cbOutMode.Size = New System.Drawing.Size(120, 21)
        Me.cbOutMode.TabIndex = 3
        '
        'cbInMode
        '
        Me.cbInMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInMode.FormattingEnabled = True
        Me.cbInMode.Location = New System.Drawing.Point(570, 49)
        Me.cbInMode.Name = "cbInMode"
        Me.cbInMode.Size = New System.Drawing.Size(120, 21)
        Me.cbInMode.TabIndex = 3
        '
        'numFreq
        '
        Me.numFreq.Location = New System.Drawing.Point(570, 72)
        Me.numFreq.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.numFreq.Name = "numFreq"
        Me.numFreq.Size = New System.Drawing.Size(120, 20)
        Me.numFreq.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(444, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "[ID1]:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutMode
        '
        Me.lblOutMode.AutoSize = True
        Me.lblOutMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutMode.Location = New System.Drawing.Point(444, 23)
        Me.lblOutMode.Name = "lblOutMode"
        Me.lblOutMode.Size = New System.Drawing.Size(120, 23)
        Me.lblOutMode.TabIndex = 2
        Me.lblOutMode.Text = "Outputs [MODE1]:"
        Me.lblOutMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInMode
        '
        Me.lblInMode.AutoSize = True
        Me.lblInMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInMode.Location = New System.Drawing.Point(444, 46)
        Me.lblInMode.Name = "lblInMode"
        Me.lblInMode.Size = New System.Drawing.Size(120, 23)
        Me.lblInMode.TabIndex = 4
        Me.lblInMode.Text = "Inputs [MODE2]:"
        Me.lblInMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFreq
        '
        Me.lblFreq.AutoSize = True
        Me.lblFreq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreq.Location = New System.Drawing.Point(444, 69)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.Size = New System.Drawing.Size(120, 24)
        Me.lblFreq.TabIndex = 4
        Me.lblFreq.Text = "Frequency [FREQ1]:"
        Me.lblFreq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cb24v
        '
        Me.cb24v.AutoSize = True
        Me.cb24v.Location = New System.Drawing.Point(255, 3)
        Me.cb24v.Name = "cb24v"
        Me.cb24v.Size = New System.Drawing.Size(165, 17)
        Me.cb24v.TabIndex = 1
        Me.cb24v.Text = "24 Vdc Low Voltage Warning"
        Me.cb24v.UseVisualStyleBackColor = True
        '
        'cbADRaw
        '
        Me.cbADRaw.AutoSize = True
        Me.cbADRaw.Location = New System.Drawing.Point(255, 49)
        Me.cbADRaw.Name = "cbADRaw"
        Me.cbADRaw.Size = New System.Drawing.Size(157, 17)
        Me.cbADRaw.TabIndex = 6
        Me.cbADRaw.Text = "Unprocessed Analog Inputs"
        Me.cbADRaw.UseVisualStyleBackColor = True
        '
        'cbXmitF2
        '
        Me.cbXmitF2.AutoSize = True
        Me.cbXmitF2.Location = New System.Drawing.Point(3, 49)
        Me.cbXmitF2.Name = "cbXmitF2"
        Me.cbXmitF2.Size = New System.Drawing.Size(147, 17)
        Me.cbXmitF2.TabIndex = 1
        Me.cbXmitF2.Text = "Enable Message [DPLF2]"
        Me.cbXmitF2.UseVisualStyleBackColor = True
        '
        'cbFaultReset
        '
        Me.cbFaultReset.AutoSize = True
        Me.cbFaultReset.Location = New System.Drawing.Point(3, 3)
        Me.cbFaultReset.Name = "cbFaultReset"
        Me.cbFaultReset.Size = New System.Drawing.Size(166, 17)
        Me.cbFaultReset.TabIndex = 1
        Me.cbFaultReset.Text = "Controller Mode Output Reset"
        Me.cbFaultReset.UseVisualStyleBackColor = True
        '
        'cbSensorPower
        '
        Me.cbSensorPower.AutoSize = True
        Me.cbSensorPower.Enabled = False
        Me.cbSensorPower.Location = New System.Drawing.Point(255, 72)
        Me.cbSensorPower.Name = "cbSensorPower"
        Me.cbSensorPower.Size = New System.Drawing.Size(128, 17)
        Me.cbSensorPower.TabIndex = 7
        Me.cbSensorPower.Text = "Sensor Power Control"
        Me.cbSensorPower.UseVisualStyleBackColor = True
        Me.cbSensorPower.Visible = False
        '
        'cbSaveConfig
        '
        Me.cbSaveConfig.AutoSize = True
        Me.cbSaveConfig.Location = New System.Drawing.Point(255, 26)
        Me.cbSaveConfig.Name = "cbSaveConfig"
        Me.cbSaveConfig.Size = New System.Drawing.Size(116, 17)
        Me.cbSaveConfig.TabIndex = 1
        Me.cbSaveConfig.Text = "Save Configuration"
        Me.cbSaveConfig.UseVisualStyleBackColor = True
        '
        'tblConfig
        '
        Me.tblConfig.ColumnCount = 4
        Me.tblConfig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.42857!))
        Me.tblConfig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.57143!))
        Me.tblConfig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.42857!))
        Me.tblConfig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.57143!))
        Me.tblConfig.Controls.Add(Me.lblMode8A, 0, 8)
        Me.tblConfig.Controls.Add(Me.bCnfg8A, 1, 8)
        Me.tblConfig.Controls.Add(Me.lblMode8B, 2, 8)
        Me.tblConfig.Controls.Add(Me.bCnfg8B, 3, 8)
        Me.tblConfig.Controls.Add(Me.lblMode7A, 0, 7)
        Me.tblConfig.Controls.Add(Me.bCnfg7A, 1, 7)
        Me.tblConfig.Controls.Add(Me.lblMode7B, 2, 7)
        Me.tblConfig.Controls.Add(Me.bCnfg7B, 3, 7)
        Me.tblConfig.Controls.Add(Me.bCnfg6B, 3, 6)
        Me.tblConfig.Controls.Add(Me.lblMode6B, 2, 6)
        Me.tblConfig.Controls.Add(Me.bCnfg6A, 1, 6)
        Me.tblConfig.Controls.Add(Me.lblMode6A, 0, 6)
        Me.tblConfig.Controls.Add(Me.lblMode5A, 0, 5)
        Me.tblConfig.Controls.Add(Me.bCnfg5A, 1, 5)
        Me.tblConfig.Controls.Add(Me.lblMode5B, 2, 5)
        Me.tblConfig.Controls.Add(Me.bCnfg5B, 3, 5)
        Me.tblConfig.Controls.Add(Me.bCnfg4B, 3, 4)
        Me.tblConfig.Controls.Add(Me.lblMode4B, 2, 4)
        Me.tblConfig.Controls.Add(Me.bCnfg4A, 1, 4)
        Me.tblConfig.Controls.Add(Me.lblMode4A, 0, 4)
        Me.tblConfig.Controls.Add(Me.lblMode3A, 0, 3)
        Me.tblConfig.Controls.Add(Me.bCnfg3A, 1, 3)
        Me.tblConfig.Controls.Add(Me.lblMode3B, 2, 3)
        Me.tblConfig.Controls.Add(Me.bCnfg3B, 3, 3)
        Me.tblConfig.Controls.Add(Me.bCnfg2B, 3, 2)
        Me.tblConfig.Controls.Add(Me.lblMode2B, 2, 2)
        Me.tblConfig.Controls.Add(Me.bCnfg2A, 1, 2)
        Me.tblConfig.Controls.Add(Me.lblMode2A, 0, 2)
        Me.tblConfig.Controls.Add(Me.lblMode1A, 0, 1)
        Me.tblConfig.Controls.Add(Me.bCnfg1A, 1, 1)
        Me.tblConfig.Controls.Add(Me.lblMode1B, 2, 1)
        Me.tblConfig.Controls.Add(Me.bCnfg1B, 3, 1)
        Me.tblConfig.Controls.Add(Me.Label88, 0, 0)
        Me.tblConfig.Controls.Add(Me.Label89, 2, 0)
        Me.tblConfig.Controls.Add(Me.Label90, 1, 0)
        Me.tblConfig.Controls.Add(Me.Label91, 3, 0)
        Me.tblConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.tblConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblConfig.Location = New System.Drawing.Point(3, 111)
        Me.tblConfig.Name = "tblConfig"
        Me.tblConfig.RowCount = 9
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tblConfig.Size = New System.Drawing.Size(756, 264)
        Me.tblConfig.TabIndex = 0
        '
        'lblMode8A
        '
        Me.lblMode8A.AutoSize = True
        Me.lblMode8A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode8A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode8A.Location = New System.Drawing.Point(3, 232)
        Me.lblMode8A.Name = "lblMode8A"
        Me.lblMode8A.Size = New System.Drawing.Size(155, 32)
        Me.lblMode8A.TabIndex = 0
        Me.lblMode8A.Text = "Mode 8A"
        Me.lblMode8A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg8A
        '
        Me.bCnfg8A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg8A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg8A.Location = New System.Drawing.Point(164, 235)
        Me.bCnfg8A.Name = "bCnfg8A"
        Me.bCnfg8A.Size = New System.Drawing.Size(210, 26)
        Me.bCnfg8A.TabIndex = 1
        Me.bCnfg8A.Text = "Configure"
        Me.bCnfg8A.UseVisualStyleBackColor = True
        '
        'lblMode8B
        '
        Me.lblMode8B.AutoSize = True
        Me.lblMode8B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode8B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode8B.Location = New System.Drawing.Point(380, 232)
        Me.lblMode8B.Name = "lblMode8B"
        Me.lblMode8B.Size = New System.Drawing.Size(155, 32)
        Me.lblMode8B.TabIndex = 0
        Me.lblMode8B.Text = "Mode 8B"
        Me.lblMode8B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg8B
        '
        Me.bCnfg8B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg8B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg8B.Location = New System.Drawing.Point(541, 235)
        Me.bCnfg8B.Name = "bCnfg8B"
        Me.bCnfg8B.Size = New System.Drawing.Size(212, 26)
        Me.bCnfg8B.TabIndex = 1
        Me.bCnfg8B.Text = "Configure"
        Me.bCnfg8B.UseVisualStyleBackColor = True
        '
        'lblMode7A
        '
        Me.lblMode7A.AutoSize = True
        Me.lblMode7A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode7A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode7A.Location = New System.Drawing.Point(3, 203)
        Me.lblMode7A.Name = "lblMode7A"
        Me.lblMode7A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode7A.TabIndex = 0
        Me.lblMode7A.Text = "Mode 7A"
        Me.lblMode7A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg7A
        '
        Me.bCnfg7A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg7A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg7A.Location = New System.Drawing.Point(164, 206)
        Me.bCnfg7A.Name = "bCnfg7A"
        Me.bCnfg7A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg7A.TabIndex = 1
        Me.bCnfg7A.Text = "Configure"
        Me.bCnfg7A.UseVisualStyleBackColor = True
        '
        'lblMode7B
        '
        Me.lblMode7B.AutoSize = True
        Me.lblMode7B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode7B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode7B.Location = New System.Drawing.Point(380, 203)
        Me.lblMode7B.Name = "lblMode7B"
        Me.lblMode7B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode7B.TabIndex = 0
        Me.lblMode7B.Text = "Mode 7B"
        Me.lblMode7B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg7B
        '
        Me.bCnfg7B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg7B.Location = New System.Drawing.Point(541, 206)
        Me.bCnfg7B.Name = "bCnfg7B"
        Me.bCnfg7B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg7B.TabIndex = 1
        Me.bCnfg7B.Text = "Configure"
        Me.bCnfg7B.UseVisualStyleBackColor = True
        '
        'bCnfg6B
        '
        Me.bCnfg6B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg6B.Location = New System.Drawing.Point(541, 177)
        Me.bCnfg6B.Name = "bCnfg6B"
        Me.bCnfg6B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg6B.TabIndex = 1
        Me.bCnfg6B.Text = "Configure"
        Me.bCnfg6B.UseVisualStyleBackColor = True
        '
        'lblMode6B
        '
        Me.lblMode6B.AutoSize = True
        Me.lblMode6B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode6B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode6B.Location = New System.Drawing.Point(380, 174)
        Me.lblMode6B.Name = "lblMode6B"
        Me.lblMode6B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode6B.TabIndex = 0
        Me.lblMode6B.Text = "Mode 6B"
        Me.lblMode6B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg6A
        '
        Me.bCnfg6A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg6A.Location = New System.Drawing.Point(164, 177)
        Me.bCnfg6A.Name = "bCnfg6A"
        Me.bCnfg6A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg6A.TabIndex = 1
        Me.bCnfg6A.Text = "Configure"
        Me.bCnfg6A.UseVisualStyleBackColor = True
        '
        'lblMode6A
        '
        Me.lblMode6A.AutoSize = True
        Me.lblMode6A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode6A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode6A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode6A.Location = New System.Drawing.Point(3, 174)
        Me.lblMode6A.Name = "lblMode6A"
        Me.lblMode6A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode6A.TabIndex = 0
        Me.lblMode6A.Text = "Mode 6A"
        Me.lblMode6A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode5A
        '
        Me.lblMode5A.AutoSize = True
        Me.lblMode5A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode5A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode5A.Location = New System.Drawing.Point(3, 145)
        Me.lblMode5A.Name = "lblMode5A"
        Me.lblMode5A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode5A.TabIndex = 0
        Me.lblMode5A.Text = "Mode 5A"
        Me.lblMode5A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg5A
        '
        Me.bCnfg5A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg5A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg5A.Location = New System.Drawing.Point(164, 148)
        Me.bCnfg5A.Name = "bCnfg5A"
        Me.bCnfg5A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg5A.TabIndex = 1
        Me.bCnfg5A.Text = "Configure"
        Me.bCnfg5A.UseVisualStyleBackColor = True
        '
        'lblMode5B
        '
        Me.lblMode5B.AutoSize = True
        Me.lblMode5B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode5B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode5B.Location = New System.Drawing.Point(380, 145)
        Me.lblMode5B.Name = "lblMode5B"
        Me.lblMode5B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode5B.TabIndex = 0
        Me.lblMode5B.Text = "Mode 5B"
        Me.lblMode5B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg5B
        '
        Me.bCnfg5B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg5B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg5B.Location = New System.Drawing.Point(541, 148)
        Me.bCnfg5B.Name = "bCnfg5B"
        Me.bCnfg5B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg5B.TabIndex = 1
        Me.bCnfg5B.Text = "Configure"
        Me.bCnfg5B.UseVisualStyleBackColor = True
        '
        'bCnfg4B
        '
        Me.bCnfg4B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg4B.Location = New System.Drawing.Point(541, 119)
        Me.bCnfg4B.Name = "bCnfg4B"
        Me.bCnfg4B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg4B.TabIndex = 1
        Me.bCnfg4B.Text = "Configure"
        Me.bCnfg4B.UseVisualStyleBackColor = True
        '
        'lblMode4B
        '
        Me.lblMode4B.AutoSize = True
        Me.lblMode4B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode4B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode4B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode4B.Location = New System.Drawing.Point(380, 116)
        Me.lblMode4B.Name = "lblMode4B"
        Me.lblMode4B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode4B.TabIndex = 0
        Me.lblMode4B.Text = "Mode 4B"
        Me.lblMode4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg4A
        '
        Me.bCnfg4A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg4A.Location = New System.Drawing.Point(164, 119)
        Me.bCnfg4A.Name = "bCnfg4A"
        Me.bCnfg4A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg4A.TabIndex = 1
        Me.bCnfg4A.Text = "Configure"
        Me.bCnfg4A.UseVisualStyleBackColor = True
        '
        'lblMode4A
        '
        Me.lblMode4A.AutoSize = True
        Me.lblMode4A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode4A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode4A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode4A.Location = New System.Drawing.Point(3, 116)
        Me.lblMode4A.Name = "lblMode4A"
        Me.lblMode4A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode4A.TabIndex = 0
        Me.lblMode4A.Text = "Mode 4A"
        Me.lblMode4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode3A
        '
        Me.lblMode3A.AutoSize = True
        Me.lblMode3A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode3A.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode3A.Location = New System.Drawing.Point(3, 87)
        Me.lblMode3A.Name = "lblMode3A"
        Me.lblMode3A.Size = New System.Drawing.Size(155, 29)
        Me.lblMode3A.TabIndex = 0
        Me.lblMode3A.Text = "Mode 3A"
        Me.lblMode3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg3A
        '
        Me.bCnfg3A.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg3A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg3A.Location = New System.Drawing.Point(164, 90)
        Me.bCnfg3A.Name = "bCnfg3A"
        Me.bCnfg3A.Size = New System.Drawing.Size(210, 23)
        Me.bCnfg3A.TabIndex = 1
        Me.bCnfg3A.Text = "Configure"
        Me.bCnfg3A.UseVisualStyleBackColor = True
        '
        'lblMode3B
        '
        Me.lblMode3B.AutoSize = True
        Me.lblMode3B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMode3B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMode3B.Location = New System.Drawing.Point(380, 87)
        Me.lblMode3B.Name = "lblMode3B"
        Me.lblMode3B.Size = New System.Drawing.Size(155, 29)
        Me.lblMode3B.TabIndex = 0
        Me.lblMode3B.Text = "Mode 3B"
        Me.lblMode3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bCnfg3B
        '
        Me.bCnfg3B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg3B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg3B.Location = New System.Drawing.Point(541, 90)
        Me.bCnfg3B.Name = "bCnfg3B"
        Me.bCnfg3B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg3B.TabIndex = 1
        Me.bCnfg3B.Text = "Configure"
        Me.bCnfg3B.UseVisualStyleBackColor = True
        '
        'bCnfg2B
        '
        Me.bCnfg2B.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCnfg2B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bCnfg2B.Location = New System.Drawing.Point(541, 61)
        Me.bCnfg2B.Name = "bCnfg2B"
        Me.bCnfg2B.Size = New System.Drawing.Size(212, 23)
        Me.bCnfg2B.TabIndex = 1
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
