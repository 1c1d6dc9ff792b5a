Partial Class formSystem
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.textIP0 = New System.Windows.Forms.TextBox()
        Me.textIP1 = New System.Windows.Forms.TextBox()
        Me.textIP2 = New System.Windows.Forms.TextBox()
        Me.textIP3 = New System.Windows.Forms.TextBox()
        Me.textSM3 = New System.Windows.Forms.TextBox()
        Me.textSM2 = New System.Windows.Forms.TextBox()
        Me.textSM1 = New System.Windows.Forms.TextBox()
        Me.textSM0 = New System.Windows.Forms.TextBox()
        Me.textGW3 = New System.Windows.Forms.TextBox()
        Me.textGW2 = New System.Windows.Forms.TextBox()
        Me.textGW1 = New System.Windows.Forms.TextBox()
        Me.textGW0 = New System.Windows.Forms.TextBox()
        Me.textDNS3 = New System.Windows.Forms.TextBox()
        Me.textDNS2 = New System.Windows.Forms.TextBox()
        Me.textDNS1 = New System.Windows.Forms.TextBox()
        Me.textDNS0 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.labelDNS = New System.Windows.Forms.Label()
        Me.labelGateway = New System.Windows.Forms.Label()
        Me.labelSubMask = New System.Windows.Forms.Label()
        Me.labelIP = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.labelInstallationVer = New System.Windows.Forms.Label()
        Me.labelBLver = New System.Windows.Forms.Label()
        Me.btnSetPlace = New System.Windows.Forms.Button()
        Me.btnSetSerial = New System.Windows.Forms.Button()
        Me.textSerial = New System.Windows.Forms.TextBox()
        Me.textPlace = New System.Windows.Forms.TextBox()
        Me.labelMAC = New System.Windows.Forms.Label()
        Me.labelAP = New System.Windows.Forms.Label()
        Me.labelOS = New System.Windows.Forms.Label()
        Me.labelModel = New System.Windows.Forms.Label()
        Me.numPassL3 = New System.Windows.Forms.NumericUpDown()
        Me.numPassL2 = New System.Windows.Forms.NumericUpDown()
        Me.checkPassL3 = New System.Windows.Forms.CheckBox()
        Me.checkPassL2 = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSpecialFeat = New System.Windows.Forms.GroupBox()
        Me.PanelMasterSpecialFeat2 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.checkEnableXAudio = New System.Windows.Forms.CheckBox()
        Me.checkEnableXData = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.numScreenSaverLO = New System.Windows.Forms.NumericUpDown()
        Me.numScreenSaverHI = New System.Windows.Forms.NumericUpDown()
        Me.checkEnableUserLog = New System.Windows.Forms.CheckBox()
        Me.checkScreenSaverEnable = New System.Windows.Forms.CheckBox()
        Me.PanelMasterSpecialFeat1 = New System.Windows.Forms.Panel()
        Me.checkDisableSystemBeep = New System.Windows.Forms.CheckBox()
        Me.checkDisablePttSupervision = New System.Windows.Forms.CheckBox()
        Me.checkDingDongVA = New System.Windows.Forms.CheckBox()
        Me.checkDingDongPA = New System.Windows.Forms.CheckBox()
        Me.checkPASrcInBatt = New System.Windows.Forms.CheckBox()
        Me.checkPASrcInVA = New System.Windows.Forms.CheckBox()
        Me.checkUnderSimeCtrl = New System.Windows.Forms.CheckBox()
        Me.checkPAMicInVA = New System.Windows.Forms.CheckBox()
        Me.checkDisableDinamicLimiters = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.labelRecordPlaying = New System.Windows.Forms.Label()
        Me.labelFLTBeep = New System.Windows.Forms.Label()
        Me.labelEMGBeep = New System.Windows.Forms.Label()
        Me.labelEMGsrcALERT = New System.Windows.Forms.Label()
        Me.labelEMGsrcEVAC = New System.Windows.Forms.Label()
        Me.labelEMGsrcEMIC = New System.Windows.Forms.Label()
        Me.labelEMGNet = New System.Windows.Forms.Label()
        Me.labelEMGEvent = New System.Windows.Forms.Label()
        Me.labelEMGECI = New System.Windows.Forms.Label()
        Me.labelEMGFr = New System.Windows.Forms.Label()
        Me.labelDIS = New System.Windows.Forms.Label()
        Me.labelFLT = New System.Windows.Forms.Label()
        Me.labelEMG = New System.Windows.Forms.Label()
        Me.labelTestMode = New System.Windows.Forms.Label()
        Me.labelACSIMode = New System.Windows.Forms.Label()
        Me.btnLoadFactoryDefaults = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.checkKeepEthConfig = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgDataVersions = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LabelVLANError = New System.Windows.Forms.Label()
        Me.numVlanAudio = New System.Windows.Forms.NumericUpDown()
        Me.btnVLANDefault = New System.Windows.Forms.Button()
        Me.numVlanData = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.numConductorPriority = New System.Windows.Forms.NumericUpDown()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label26 As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label29 As System.Windows.Forms.Label
        Dim Label31 As System.Windows.Forms.Label
        Dim Label33 As System.Windows.Forms.Label
        Dim Label34 As System.Windows.Forms.Label
        Dim Label36 As System.Windows.Forms.Label
        Dim Label37 As System.Windows.Forms.Label
        Dim Label39 As System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label24 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Label26 = New System.Windows.Forms.Label()
        Label27 = New System.Windows.Forms.Label()
        Label28 = New System.Windows.Forms.Label()
        Label29 = New System.Windows.Forms.Label()
        Label31 = New System.Windows.Forms.Label()
        Label33 = New System.Windows.Forms.Label()
        Label34 = New System.Windows.Forms.Label()
        Label36 = New System.Windows.Forms.Label()
        Label37 = New System.Windows.Forms.Label()
        Label39 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numPassL3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPassL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSpecialFeat.SuspendLayout()
        Me.PanelMasterSpecialFeat2.SuspendLayout()
        CType(Me.numScreenSaverLO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numScreenSaverHI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMasterSpecialFeat1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgDataVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.numVlanAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVlanData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numConductorPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(43, 63)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(19, 13)
        Label1.TabIndex = 22
        Label1.Text = "IP"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(9, 86)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(58, 13)
        Label2.TabIndex = 23
        Label2.Text = "Submask"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(11, 109)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(56, 13)
        Label3.TabIndex = 24
        Label3.Text = "Gateway"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(30, 132)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(33, 13)
        Label4.TabIndex = 25
        Label4.Text = "DNS"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(26, 21)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(41, 13)
        Label7.TabIndex = 24
        Label7.Text = "Model"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(21, 44)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(46, 13)
        Label8.TabIndex = 24
        Label8.Text = "OS ver"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(22, 67)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(45, 13)
        Label12.TabIndex = 24
        Label12.Text = "AP ver"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(34, 113)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(33, 13)
        Label14.TabIndex = 24
        Label14.Text = "MAC"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(33, 159)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(39, 13)
        Label6.TabIndex = 24
        Label6.Text = "Serial"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Location = New System.Drawing.Point(5, 132)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(52, 13)
        Label9.TabIndex = 24
        Label9.Text = "Pass L2"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(5, 155)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(52, 13)
        Label13.TabIndex = 7
        Label13.Text = "Pass L3"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(33, 182)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(39, 13)
        Label15.TabIndex = 24
        Label15.Text = "Place"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Label16.Location = New System.Drawing.Point(3, 0)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(138, 26)
        Label16.TabIndex = 0
        Label16.Text = "EMG Active"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Label17.Location = New System.Drawing.Point(3, 26)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(138, 26)
        Label17.TabIndex = 1
        Label17.Text = "FLT Active"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Label18.Location = New System.Drawing.Point(3, 52)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(138, 26)
        Label18.TabIndex = 2
        Label18.Text = "DIS Active"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Label19.Location = New System.Drawing.Point(3, 78)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(138, 20)
        Label19.TabIndex = 3
        Label19.Text = "Test Mode"
        Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Label20.Location = New System.Drawing.Point(3, 124)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(138, 26)
        Label20.TabIndex = 4
        Label20.Text = "EMG Active from FR"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Label21.Location = New System.Drawing.Point(3, 150)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(138, 26)
        Label21.TabIndex = 5
        Label21.Text = "EMG Active from ECI"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Label22.Location = New System.Drawing.Point(3, 176)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(138, 26)
        Label22.TabIndex = 6
        Label22.Text = "EMG Active from Event"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Label23.Location = New System.Drawing.Point(3, 202)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(138, 26)
        Label23.TabIndex = 7
        Label23.Text = "EMG Active from NET"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Label24.Location = New System.Drawing.Point(3, 228)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(138, 26)
        Label24.TabIndex = 8
        Label24.Text = "EMG Source EMIC"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Label25.Location = New System.Drawing.Point(3, 254)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(138, 26)
        Label25.TabIndex = 9
        Label25.Text = "EMG Source EVAC"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Label26.Location = New System.Drawing.Point(3, 280)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(138, 26)
        Label26.TabIndex = 10
        Label26.Text = "EMG Source ALERT"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Label27.Location = New System.Drawing.Point(3, 306)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(138, 26)
        Label27.TabIndex = 11
        Label27.Text = "EMG Beep Active"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Label28.Location = New System.Drawing.Point(3, 332)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(138, 26)
        Label28.TabIndex = 12
        Label28.Text = "FLT Beep Active"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Label29.Location = New System.Drawing.Point(3, 98)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(138, 26)
        Label29.TabIndex = 13
        Label29.Text = "ACSI Mode"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.Location = New System.Drawing.Point(26, 90)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(44, 13)
        Label31.TabIndex = 36
        Label31.Text = "BL ver"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.Location = New System.Drawing.Point(12, 26)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(70, 13)
        Label33.TabIndex = 37
        Label33.Text = "VLAN Data"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.Location = New System.Drawing.Point(169, 26)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(75, 13)
        Label34.TabIndex = 37
        Label34.Text = "VLAN Audio"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.Location = New System.Drawing.Point(8, 137)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(59, 13)
        Label36.TabIndex = 38
        Label36.Text = "Inst. Ver."
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Label37.Location = New System.Drawing.Point(3, 358)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(138, 20)
        Label37.TabIndex = 29
        Label37.Text = "Record Is Playing"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.Location = New System.Drawing.Point(54, 33)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(108, 13)
        Label39.TabIndex = 37
        Label39.Text = "Conductor Priority"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(139, 157)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(52, 22)
        Me.btnSet.TabIndex = 18
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'textIP0
        '
        Me.textIP0.Location = New System.Drawing.Point(172, 62)
        Me.textIP0.MaxLength = 3
        Me.textIP0.Name = "textIP0"
        Me.textIP0.Size = New System.Drawing.Size(30, 20)
        Me.textIP0.TabIndex = 2
        '
        'textIP1
        '
        Me.textIP1.Location = New System.Drawing.Point(202, 62)
        Me.textIP1.MaxLength = 3
        Me.textIP1.Name = "textIP1"
        Me.textIP1.Size = New System.Drawing.Size(30, 20)
        Me.textIP1.TabIndex = 3
        '
        'textIP2
        '
        Me.textIP2.Location = New System.Drawing.Point(232, 62)
        Me.textIP2.MaxLength = 3
        Me.textIP2.Name = "textIP2"
        Me.textIP2.Size = New System.Drawing.Size(30, 20)
        Me.textIP2.TabIndex = 4
        '
        'textIP3
        '
        Me.textIP3.Location = New System.Drawing.Point(262, 62)
        Me.textIP3.MaxLength = 3
        Me.textIP3.Name = "textIP3"
        Me.textIP3.Size = New System.Drawing.Size(30, 20)
        Me.textIP3.TabIndex = 5
        '
        'textSM3
        '
        Me.textSM3.Location = New System.Drawing.Point(262, 85)
        Me.textSM3.MaxLength = 3
        Me.textSM3.Name = "textSM3"
        Me.textSM3.Size = New System.Drawing.Size(30, 20)
        Me.textSM3.TabIndex = 9
        '
        'textSM2
        '
        Me.textSM2.Location = New System.Drawing.Point(232, 85)
        Me.textSM2.MaxLength = 3
        Me.textSM2.Name = "textSM2"
        Me.textSM2.Size = New System.Drawing.Size(30, 20)
        Me.textSM2.TabIndex = 8
        '
        'textSM1
        '
        Me.textSM1.Location = New System.Drawing.Point(202, 85)
        Me.textSM1.MaxLength = 3
        Me.textSM1.Name = "textSM1"
        Me.textSM1.Size = New System.Drawing.Size(30, 20)
        Me.textSM1.TabIndex = 7
        '
        'textSM0
        '
        Me.textSM0.Location = New System.Drawing.Point(172, 85)
        Me.textSM0.MaxLength = 3
        Me.textSM0.Name = "textSM0"
        Me.textSM0.Size = New System.Drawing.Size(30, 20)
        Me.textSM0.TabIndex = 6
        '
        'textGW3
        '
        Me.textGW3.Location = New System.Drawing.Point(262, 108)
        Me.textGW3.MaxLength = 3
        Me.textGW3.Name = "textGW3"
        Me.textGW3.Size = New System.Drawing.Size(30, 20)
        Me.textGW3.TabIndex = 13
        '
        'textGW2
        '
        Me.textGW2.Location = New System.Drawing.Point(232, 108)
        Me.textGW2.MaxLength = 3
        Me.textGW2.Name = "textGW2"
        Me.textGW2.Size = New System.Drawing.Size(30, 20)
        Me.textGW2.TabIndex = 12
        '
        'textGW1
        '
        Me.textGW1.Location = New System.Drawing.Point(202, 108)
        Me.textGW1.MaxLength = 3
        Me.textGW1.Name = "textGW1"
        Me.textGW1.Size = New System.Drawing.Size(30, 20)
        Me.textGW1.TabIndex = 11
        '
        'textGW0
        '
        Me.textGW0.Location = New System.Drawing.Point(172, 108)
        Me.textGW0.MaxLength = 3
        Me.textGW0.Name = "textGW0"
        Me.textGW0.Size = New System.Drawing.Size(30, 20)
        Me.textGW0.TabIndex = 10
        '
        'textDNS3
        '
        Me.textDNS3.Location = New System.Drawing.Point(262, 131)
        Me.textDNS3.MaxLength = 3
        Me.textDNS3.Name = "textDNS3"
        Me.textDNS3.Size = New System.Drawing.Size(30, 20)
        Me.textDNS3.TabIndex = 17
        '
        'textDNS2
        '
        Me.textDNS2.Location = New System.Drawing.Point(232, 131)
        Me.textDNS2.MaxLength = 3
        Me.textDNS2.Name = "textDNS2"
        Me.textDNS2.Size = New System.Drawing.Size(30, 20)
        Me.textDNS2.TabIndex = 16
        '
        'textDNS1
        '
        Me.textDNS1.Location = New System.Drawing.Point(202, 131)
        Me.textDNS1.MaxLength = 3
        Me.textDNS1.Name = "textDNS1"
        Me.textDNS1.Size = New System.Drawing.Size(30, 20)
        Me.textDNS1.TabIndex = 15
        '
        'textDNS0
        '
        Me.textDNS0.Location = New System.Drawing.Point(172, 131)
        Me.textDNS0.MaxLength = 3
        Me.textDNS0.Name = "textDNS0"
        Me.textDNS0.Size = New System.Drawing.Size(30, 20)
        Me.textDNS0.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(294, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "(Leave blank any parameter to keep its current configuration)"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(774, 645)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 7
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'labelDNS
        '
        Me.labelDNS.AutoSize = True
        Me.labelDNS.Location = New System.Drawing.Point(74, 133)
        Me.labelDNS.Name = "labelDNS"
        Me.labelDNS.Size = New System.Drawing.Size(88, 13)
        Me.labelDNS.TabIndex = 32
        Me.labelDNS.Text = "000:000:000:000"
        '
        'labelGateway
        '
        Me.labelGateway.AutoSize = True
        Me.labelGateway.Location = New System.Drawing.Point(74, 110)
        Me.labelGateway.Name = "labelGateway"
        Me.labelGateway.Size = New System.Drawing.Size(88, 13)
        Me.labelGateway.TabIndex = 31
        Me.labelGateway.Text = "000:000:000:000"
        '
        'labelSubMask
        '
        Me.labelSubMask.AutoSize = True
        Me.labelSubMask.Location = New System.Drawing.Point(74, 87)
        Me.labelSubMask.Name = "labelSubMask"
        Me.labelSubMask.Size = New System.Drawing.Size(88, 13)
        Me.labelSubMask.TabIndex = 30
        Me.labelSubMask.Text = "000:000:000:000"
        '
        'labelIP
        '
        Me.labelIP.AutoSize = True
        Me.labelIP.Location = New System.Drawing.Point(74, 64)
        Me.labelIP.Name = "labelIP"
        Me.labelIP.Size = New System.Drawing.Size(88, 13)
        Me.labelIP.TabIndex = 0
        Me.labelIP.Text = "000:000:000:000"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(94, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Current"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(207, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Change"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.textSM3)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.btnSet)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.textIP0)
        Me.GroupBox1.Controls.Add(Me.labelDNS)
        Me.GroupBox1.Controls.Add(Me.textIP1)
        Me.GroupBox1.Controls.Add(Me.labelGateway)
        Me.GroupBox1.Controls.Add(Me.textIP2)
        Me.GroupBox1.Controls.Add(Me.labelSubMask)
        Me.GroupBox1.Controls.Add(Me.textIP3)
        Me.GroupBox1.Controls.Add(Me.labelIP)
        Me.GroupBox1.Controls.Add(Me.textSM0)
        Me.GroupBox1.Controls.Add(Me.textSM1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.textSM2)
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Me.textGW0)
        Me.GroupBox1.Controls.Add(Label3)
        Me.GroupBox1.Controls.Add(Me.textGW1)
        Me.GroupBox1.Controls.Add(Label2)
        Me.GroupBox1.Controls.Add(Me.textGW2)
        Me.GroupBox1.Controls.Add(Label1)
        Me.GroupBox1.Controls.Add(Me.textGW3)
        Me.GroupBox1.Controls.Add(Me.textDNS3)
        Me.GroupBox1.Controls.Add(Me.textDNS0)
        Me.GroupBox1.Controls.Add(Me.textDNS2)
        Me.GroupBox1.Controls.Add(Me.textDNS1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 223)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 218)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.labelInstallationVer)
        Me.GroupBox2.Controls.Add(Label36)
        Me.GroupBox2.Controls.Add(Me.labelBLver)
        Me.GroupBox2.Controls.Add(Me.btnSetPlace)
        Me.GroupBox2.Controls.Add(Label31)
        Me.GroupBox2.Controls.Add(Me.btnSetSerial)
        Me.GroupBox2.Controls.Add(Me.textSerial)
        Me.GroupBox2.Controls.Add(Me.textPlace)
        Me.GroupBox2.Controls.Add(Label6)
        Me.GroupBox2.Controls.Add(Me.labelMAC)
        Me.GroupBox2.Controls.Add(Label15)
        Me.GroupBox2.Controls.Add(Label14)
        Me.GroupBox2.Controls.Add(Me.labelAP)
        Me.GroupBox2.Controls.Add(Label12)
        Me.GroupBox2.Controls.Add(Me.labelOS)
        Me.GroupBox2.Controls.Add(Label8)
        Me.GroupBox2.Controls.Add(Me.labelModel)
        Me.GroupBox2.Controls.Add(Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(314, 208)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "General Info"
        '
        'labelInstallationVer
        '
        Me.labelInstallationVer.AutoSize = True
        Me.labelInstallationVer.Location = New System.Drawing.Point(77, 137)
        Me.labelInstallationVer.Name = "labelInstallationVer"
        Me.labelInstallationVer.Size = New System.Drawing.Size(16, 13)
        Me.labelInstallationVer.TabIndex = 37
        Me.labelInstallationVer.Text = "..."
        '
        'labelBLver
        '
        Me.labelBLver.AutoSize = True
        Me.labelBLver.Location = New System.Drawing.Point(77, 90)
        Me.labelBLver.Name = "labelBLver"
        Me.labelBLver.Size = New System.Drawing.Size(16, 13)
        Me.labelBLver.TabIndex = 35
        Me.labelBLver.Text = "..."
        '
        'btnSetPlace
        '
        Me.btnSetPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.btnSetPlace.Location = New System.Drawing.Point(233, 179)
        Me.btnSetPlace.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetPlace.Name = "btnSetPlace"
        Me.btnSetPlace.Size = New System.Drawing.Size(52, 22)
        Me.btnSetPlace.TabIndex = 3
        Me.btnSetPlace.Text = "Change"
        Me.btnSetPlace.UseVisualStyleBackColor = True
        '
        'btnSetSerial
        '
        Me.btnSetSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.btnSetSerial.Location = New System.Drawing.Point(159, 155)
        Me.btnSetSerial.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetSerial.Name = "btnSetSerial"
        Me.btnSetSerial.Size = New System.Drawing.Size(52, 22)
        Me.btnSetSerial.TabIndex = 1
        Me.btnSetSerial.Text = "Change"
        Me.btnSetSerial.UseVisualStyleBackColor = True
        '
        'textSerial
        '
        Me.textSerial.Location = New System.Drawing.Point(72, 156)
        Me.textSerial.MaxLength = 8
        Me.textSerial.Name = "textSerial"
        Me.textSerial.Size = New System.Drawing.Size(84, 20)
        Me.textSerial.TabIndex = 0
        '
        'textPlace
        '
        Me.textPlace.Location = New System.Drawing.Point(72, 179)
        Me.textPlace.MaxLength = 30
        Me.textPlace.Name = "textPlace"
        Me.textPlace.Size = New System.Drawing.Size(158, 20)
        Me.textPlace.TabIndex = 2
        '
        'labelMAC
        '
        Me.labelMAC.AutoSize = True
        Me.labelMAC.Location = New System.Drawing.Point(77, 113)
        Me.labelMAC.Name = "labelMAC"
        Me.labelMAC.Size = New System.Drawing.Size(16, 13)
        Me.labelMAC.TabIndex = 23
        Me.labelMAC.Text = "..."
        '
        'labelAP
        '
        Me.labelAP.AutoSize = True
        Me.labelAP.Location = New System.Drawing.Point(77, 67)
        Me.labelAP.Name = "labelAP"
        Me.labelAP.Size = New System.Drawing.Size(16, 13)
        Me.labelAP.TabIndex = 23
        Me.labelAP.Text = "..."
        '
        'labelOS
        '
        Me.labelOS.AutoSize = True
        Me.labelOS.Location = New System.Drawing.Point(77, 44)
        Me.labelOS.Name = "labelOS"
        Me.labelOS.Size = New System.Drawing.Size(16, 13)
        Me.labelOS.TabIndex = 23
        Me.labelOS.Text = "..."
        '
        'labelModel
        '
        Me.labelModel.AutoSize = True
        Me.labelModel.Location = New System.Drawing.Point(77, 21)
        Me.labelModel.Name = "labelModel"
        Me.labelModel.Size = New System.Drawing.Size(16, 13)
        Me.labelModel.TabIndex = 10
        Me.labelModel.Text = "..."
        '
        'numPassL3
        '
        Me.numPassL3.Location = New System.Drawing.Point(63, 150)
        Me.numPassL3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numPassL3.Name = "numPassL3"
        Me.numPassL3.Size = New System.Drawing.Size(55, 20)
        Me.numPassL3.TabIndex = 7
        Me.numPassL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPassL3.Value = New Decimal(New Integer() {1234, 0, 0, 0})
        '
        'numPassL2
        '
        Me.numPassL2.Location = New System.Drawing.Point(63, 127)
        Me.numPassL2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numPassL2.Name = "numPassL2"
        Me.numPassL2.Size = New System.Drawing.Size(55, 20)
        Me.numPassL2.TabIndex = 5
        Me.numPassL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPassL2.Value = New Decimal(New Integer() {1234, 0, 0, 0})
        '
        'checkPassL3
        '
        Me.checkPassL3.AutoSize = True
        Me.checkPassL3.Location = New System.Drawing.Point(127, 152)
        Me.checkPassL3.Name = "checkPassL3"
        Me.checkPassL3.Size = New System.Drawing.Size(59, 17)
        Me.checkPassL3.TabIndex = 8
        Me.checkPassL3.Text = "Enable"
        Me.checkPassL3.UseVisualStyleBackColor = True
        '
        'checkPassL2
        '
        Me.checkPassL2.AutoSize = True
        Me.checkPassL2.Location = New System.Drawing.Point(127, 129)
        Me.checkPassL2.Name = "checkPassL2"
        Me.checkPassL2.Size = New System.Drawing.Size(59, 17)
        Me.checkPassL2.TabIndex = 6
        Me.checkPassL2.Text = "Enable"
        Me.checkPassL2.UseVisualStyleBackColor = True
        '
        'GroupBoxSpecialFeat
        '
        Me.GroupBoxSpecialFeat.Controls.Add(Me.PanelMasterSpecialFeat2)
        Me.GroupBoxSpecialFeat.Controls.Add(Me.PanelMasterSpecialFeat1)
        Me.GroupBoxSpecialFeat.Controls.Add(Me.checkDisableDinamicLimiters)
        Me.GroupBoxSpecialFeat.Location = New System.Drawing.Point(335, 12)
        Me.GroupBoxSpecialFeat.Name = "GroupBoxSpecialFeat"
        Me.GroupBoxSpecialFeat.Size = New System.Drawing.Size(244, 429)
        Me.GroupBoxSpecialFeat.TabIndex = 3
        Me.GroupBoxSpecialFeat.TabStop = False
        Me.GroupBoxSpecialFeat.Text = "Special Features"
        '
        'PanelMasterSpecialFeat2
        '
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.Label32)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkPassL3)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkEnableXAudio)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkEnableXData)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.Label30)
        Me.PanelMasterSpecialFeat2.Controls.Add(Label13)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.numScreenSaverLO)
        Me.PanelMasterSpecialFeat2.Controls.Add(Label9)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.numScreenSaverHI)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkPassL2)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkEnableUserLog)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.checkScreenSaverEnable)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.numPassL2)
        Me.PanelMasterSpecialFeat2.Controls.Add(Me.numPassL3)
        Me.PanelMasterSpecialFeat2.Location = New System.Drawing.Point(23, 240)
        Me.PanelMasterSpecialFeat2.Name = "PanelMasterSpecialFeat2"
        Me.PanelMasterSpecialFeat2.Size = New System.Drawing.Size(190, 183)
        Me.PanelMasterSpecialFeat2.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(96, 106)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 13)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "LO [%]"
        '
        'checkEnableXAudio
        '
        Me.checkEnableXAudio.AutoSize = True
        Me.checkEnableXAudio.Location = New System.Drawing.Point(9, 7)
        Me.checkEnableXAudio.Name = "checkEnableXAudio"
        Me.checkEnableXAudio.Size = New System.Drawing.Size(165, 17)
        Me.checkEnableXAudio.TabIndex = 0
        Me.checkEnableXAudio.Text = "Enable Port X Audio On EMG"
        Me.checkEnableXAudio.UseVisualStyleBackColor = True
        '
        'checkEnableXData
        '
        Me.checkEnableXData.AutoSize = True
        Me.checkEnableXData.Location = New System.Drawing.Point(9, 32)
        Me.checkEnableXData.Name = "checkEnableXData"
        Me.checkEnableXData.Size = New System.Drawing.Size(161, 17)
        Me.checkEnableXData.TabIndex = 1
        Me.checkEnableXData.Text = "Enable Port X Data On EMG"
        Me.checkEnableXData.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 111)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 13)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "HI [%]"
        '
        'numScreenSaverLO
        '
        Me.numScreenSaverLO.Location = New System.Drawing.Point(135, 104)
        Me.numScreenSaverLO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numScreenSaverLO.Name = "numScreenSaverLO"
        Me.numScreenSaverLO.Size = New System.Drawing.Size(46, 20)
        Me.numScreenSaverLO.TabIndex = 4
        Me.numScreenSaverLO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numScreenSaverLO.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numScreenSaverHI
        '
        Me.numScreenSaverHI.Location = New System.Drawing.Point(44, 104)
        Me.numScreenSaverHI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numScreenSaverHI.Name = "numScreenSaverHI"
        Me.numScreenSaverHI.Size = New System.Drawing.Size(46, 20)
        Me.numScreenSaverHI.TabIndex = 3
        Me.numScreenSaverHI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numScreenSaverHI.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'checkEnableUserLog
        '
        Me.checkEnableUserLog.AutoSize = True
        Me.checkEnableUserLog.Location = New System.Drawing.Point(9, 57)
        Me.checkEnableUserLog.Name = "checkEnableUserLog"
        Me.checkEnableUserLog.Size = New System.Drawing.Size(105, 17)
        Me.checkEnableUserLog.TabIndex = 2
        Me.checkEnableUserLog.Text = "Enable User Log"
        Me.checkEnableUserLog.UseVisualStyleBackColor = True
        '
        'checkScreenSaverEnable
        '
        Me.checkScreenSaverEnable.AutoSize = True
        Me.checkScreenSaverEnable.Location = New System.Drawing.Point(9, 82)
        Me.checkScreenSaverEnable.Name = "checkScreenSaverEnable"
        Me.checkScreenSaverEnable.Size = New System.Drawing.Size(127, 17)
        Me.checkScreenSaverEnable.TabIndex = 2
        Me.checkScreenSaverEnable.Text = "Enable Screen Saver"
        Me.checkScreenSaverEnable.UseVisualStyleBackColor = True
        '
        'PanelMasterSpecialFeat1
        '
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkDisableSystemBeep)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkDisablePttSupervision)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkDingDongVA)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkDingDongPA)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkPASrcInBatt)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkPASrcInVA)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkUnderSimeCtrl)
        Me.PanelMasterSpecialFeat1.Controls.Add(Me.checkPAMicInVA)
        Me.PanelMasterSpecialFeat1.Location = New System.Drawing.Point(24, 17)
        Me.PanelMasterSpecialFeat1.Name = "PanelMasterSpecialFeat1"
        Me.PanelMasterSpecialFeat1.Size = New System.Drawing.Size(190, 204)
        Me.PanelMasterSpecialFeat1.TabIndex = 0
        '
        'checkDisableSystemBeep
        '
        Me.checkDisableSystemBeep.AutoSize = True
        Me.checkDisableSystemBeep.Location = New System.Drawing.Point(8, 179)
        Me.checkDisableSystemBeep.Name = "checkDisableSystemBeep"
        Me.checkDisableSystemBeep.Size = New System.Drawing.Size(126, 17)
        Me.checkDisableSystemBeep.TabIndex = 7
        Me.checkDisableSystemBeep.Text = "Disable System Beep"
        Me.checkDisableSystemBeep.UseVisualStyleBackColor = True
        '
        'checkDisablePttSupervision
        '
        Me.checkDisablePttSupervision.AutoSize = True
        Me.checkDisablePttSupervision.Location = New System.Drawing.Point(8, 154)
        Me.checkDisablePttSupervision.Name = "checkDisablePttSupervision"
        Me.checkDisablePttSupervision.Size = New System.Drawing.Size(133, 17)
        Me.checkDisablePttSupervision.TabIndex = 6
        Me.checkDisablePttSupervision.Text = "Disable Ptt supervision"
        Me.checkDisablePttSupervision.UseVisualStyleBackColor = True
        '
        'checkDingDongVA
        '
        Me.checkDingDongVA.AutoSize = True
        Me.checkDingDongVA.Location = New System.Drawing.Point(8, 129)
        Me.checkDingDongVA.Name = "checkDingDongVA"
        Me.checkDingDongVA.Size = New System.Drawing.Size(157, 17)
        Me.checkDingDongVA.TabIndex = 5
        Me.checkDingDongVA.Text = "Enable Ptt Ding Dong in VA"
        Me.checkDingDongVA.UseVisualStyleBackColor = True
        '
        'checkDingDongPA
        '
        Me.checkDingDongPA.AutoSize = True
        Me.checkDingDongPA.Location = New System.Drawing.Point(8, 104)
        Me.checkDingDongPA.Name = "checkDingDongPA"
        Me.checkDingDongPA.Size = New System.Drawing.Size(157, 17)
        Me.checkDingDongPA.TabIndex = 4
        Me.checkDingDongPA.Text = "Enable Ptt Ding Dong in PA"
        Me.checkDingDongPA.UseVisualStyleBackColor = True
        '
        'checkPASrcInBatt
        '
        Me.checkPASrcInBatt.AutoSize = True
        Me.checkPASrcInBatt.Location = New System.Drawing.Point(8, 79)
        Me.checkPASrcInBatt.Name = "checkPASrcInBatt"
        Me.checkPASrcInBatt.Size = New System.Drawing.Size(181, 17)
        Me.checkPASrcInBatt.TabIndex = 3
        Me.checkPASrcInBatt.Text = "Enable PA Sources in Batt Mode"
        Me.checkPASrcInBatt.UseVisualStyleBackColor = True
        '
        'checkPASrcInVA
        '
        Me.checkPASrcInVA.AutoSize = True
        Me.checkPASrcInVA.Location = New System.Drawing.Point(8, 54)
        Me.checkPASrcInVA.Name = "checkPASrcInVA"
        Me.checkPASrcInVA.Size = New System.Drawing.Size(176, 17)
        Me.checkPASrcInVA.TabIndex = 2
        Me.checkPASrcInVA.Text = "Enable PA Sources in VA Mode"
        Me.checkPASrcInVA.UseVisualStyleBackColor = True
        '
        'checkUnderSimeCtrl
        '
        Me.checkUnderSimeCtrl.AutoSize = True
        Me.checkUnderSimeCtrl.Location = New System.Drawing.Point(8, 6)
        Me.checkUnderSimeCtrl.Name = "checkUnderSimeCtrl"
        Me.checkUnderSimeCtrl.Size = New System.Drawing.Size(119, 17)
        Me.checkUnderSimeCtrl.TabIndex = 0
        Me.checkUnderSimeCtrl.Text = "Under SIME control"
        Me.checkUnderSimeCtrl.UseVisualStyleBackColor = True
        '
        'checkPAMicInVA
        '
        Me.checkPAMicInVA.AutoSize = True
        Me.checkPAMicInVA.Location = New System.Drawing.Point(8, 29)
        Me.checkPAMicInVA.Name = "checkPAMicInVA"
        Me.checkPAMicInVA.Size = New System.Drawing.Size(159, 17)
        Me.checkPAMicInVA.TabIndex = 1
        Me.checkPAMicInVA.Text = "Enable PA Mics in VA Mode"
        Me.checkPAMicInVA.UseVisualStyleBackColor = True
        '
        'checkDisableDinamicLimiters
        '
        Me.checkDisableDinamicLimiters.AutoSize = True
        Me.checkDisableDinamicLimiters.Location = New System.Drawing.Point(32, 221)
        Me.checkDisableDinamicLimiters.Name = "checkDisableDinamicLimiters"
        Me.checkDisableDinamicLimiters.Size = New System.Drawing.Size(140, 17)
        Me.checkDisableDinamicLimiters.TabIndex = 1
        Me.checkDisableDinamicLimiters.Text = "Disable Dinamic Limiters"
        Me.checkDisableDinamicLimiters.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox4.Location = New System.Drawing.Point(585, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(263, 429)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "System Status Flags"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel1.Controls.Add(Label37, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.labelRecordPlaying, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.labelFLTBeep, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGBeep, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGsrcALERT, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGsrcEVAC, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGsrcEMIC, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGNet, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGEvent, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGECI, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMGFr, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.labelDIS, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.labelFLT, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.labelEMG, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Label16, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label17, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label18, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label20, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Label21, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Label22, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Label23, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Label24, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Label25, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Label26, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Label27, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Label28, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.labelTestMode, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Label19, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Label29, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.labelACSIMode, 1, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(223, 378)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'labelRecordPlaying
        '
        Me.labelRecordPlaying.AutoSize = True
        Me.labelRecordPlaying.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelRecordPlaying.Location = New System.Drawing.Point(147, 358)
        Me.labelRecordPlaying.Name = "labelRecordPlaying"
        Me.labelRecordPlaying.Size = New System.Drawing.Size(73, 20)
        Me.labelRecordPlaying.TabIndex = 28
        Me.labelRecordPlaying.Text = "False"
        Me.labelRecordPlaying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelFLTBeep
        '
        Me.labelFLTBeep.AutoSize = True
        Me.labelFLTBeep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelFLTBeep.Location = New System.Drawing.Point(147, 332)
        Me.labelFLTBeep.Name = "labelFLTBeep"
        Me.labelFLTBeep.Size = New System.Drawing.Size(73, 26)
        Me.labelFLTBeep.TabIndex = 26
        Me.labelFLTBeep.Text = "False"
        Me.labelFLTBeep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGBeep
        '
        Me.labelEMGBeep.AutoSize = True
        Me.labelEMGBeep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGBeep.Location = New System.Drawing.Point(147, 306)
        Me.labelEMGBeep.Name = "labelEMGBeep"
        Me.labelEMGBeep.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGBeep.TabIndex = 25
        Me.labelEMGBeep.Text = "False"
        Me.labelEMGBeep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGsrcALERT
        '
        Me.labelEMGsrcALERT.AutoSize = True
        Me.labelEMGsrcALERT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGsrcALERT.Location = New System.Drawing.Point(147, 280)
        Me.labelEMGsrcALERT.Name = "labelEMGsrcALERT"
        Me.labelEMGsrcALERT.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGsrcALERT.TabIndex = 24
        Me.labelEMGsrcALERT.Text = "False"
        Me.labelEMGsrcALERT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGsrcEVAC
        '
        Me.labelEMGsrcEVAC.AutoSize = True
        Me.labelEMGsrcEVAC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGsrcEVAC.Location = New System.Drawing.Point(147, 254)
        Me.labelEMGsrcEVAC.Name = "labelEMGsrcEVAC"
        Me.labelEMGsrcEVAC.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGsrcEVAC.TabIndex = 23
        Me.labelEMGsrcEVAC.Text = "False"
        Me.labelEMGsrcEVAC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGsrcEMIC
        '
        Me.labelEMGsrcEMIC.AutoSize = True
        Me.labelEMGsrcEMIC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGsrcEMIC.Location = New System.Drawing.Point(147, 228)
        Me.labelEMGsrcEMIC.Name = "labelEMGsrcEMIC"
        Me.labelEMGsrcEMIC.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGsrcEMIC.TabIndex = 22
        Me.labelEMGsrcEMIC.Text = "False"
        Me.labelEMGsrcEMIC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGNet
        '
        Me.labelEMGNet.AutoSize = True
        Me.labelEMGNet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGNet.Location = New System.Drawing.Point(147, 202)
        Me.labelEMGNet.Name = "labelEMGNet"
        Me.labelEMGNet.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGNet.TabIndex = 21
        Me.labelEMGNet.Text = "False"
        Me.labelEMGNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGEvent
        '
        Me.labelEMGEvent.AutoSize = True
        Me.labelEMGEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGEvent.Location = New System.Drawing.Point(147, 176)
        Me.labelEMGEvent.Name = "labelEMGEvent"
        Me.labelEMGEvent.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGEvent.TabIndex = 20
        Me.labelEMGEvent.Text = "False"
        Me.labelEMGEvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGECI
        '
        Me.labelEMGECI.AutoSize = True
        Me.labelEMGECI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGECI.Location = New System.Drawing.Point(147, 150)
        Me.labelEMGECI.Name = "labelEMGECI"
        Me.labelEMGECI.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGECI.TabIndex = 19
        Me.labelEMGECI.Text = "False"
        Me.labelEMGECI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMGFr
        '
        Me.labelEMGFr.AutoSize = True
        Me.labelEMGFr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMGFr.Location = New System.Drawing.Point(147, 124)
        Me.labelEMGFr.Name = "labelEMGFr"
        Me.labelEMGFr.Size = New System.Drawing.Size(73, 26)
        Me.labelEMGFr.TabIndex = 18
        Me.labelEMGFr.Text = "False"
        Me.labelEMGFr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelDIS
        '
        Me.labelDIS.AutoSize = True
        Me.labelDIS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelDIS.Location = New System.Drawing.Point(147, 52)
        Me.labelDIS.Name = "labelDIS"
        Me.labelDIS.Size = New System.Drawing.Size(73, 26)
        Me.labelDIS.TabIndex = 16
        Me.labelDIS.Text = "False"
        Me.labelDIS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelFLT
        '
        Me.labelFLT.AutoSize = True
        Me.labelFLT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelFLT.Location = New System.Drawing.Point(147, 26)
        Me.labelFLT.Name = "labelFLT"
        Me.labelFLT.Size = New System.Drawing.Size(73, 26)
        Me.labelFLT.TabIndex = 15
        Me.labelFLT.Text = "False"
        Me.labelFLT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEMG
        '
        Me.labelEMG.AutoSize = True
        Me.labelEMG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelEMG.Location = New System.Drawing.Point(147, 0)
        Me.labelEMG.Name = "labelEMG"
        Me.labelEMG.Size = New System.Drawing.Size(73, 26)
        Me.labelEMG.TabIndex = 14
        Me.labelEMG.Text = "False"
        Me.labelEMG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelTestMode
        '
        Me.labelTestMode.AutoSize = True
        Me.labelTestMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelTestMode.Location = New System.Drawing.Point(147, 78)
        Me.labelTestMode.Name = "labelTestMode"
        Me.labelTestMode.Size = New System.Drawing.Size(73, 20)
        Me.labelTestMode.TabIndex = 17
        Me.labelTestMode.Text = "False"
        Me.labelTestMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelACSIMode
        '
        Me.labelACSIMode.AutoSize = True
        Me.labelACSIMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelACSIMode.Location = New System.Drawing.Point(147, 98)
        Me.labelACSIMode.Name = "labelACSIMode"
        Me.labelACSIMode.Size = New System.Drawing.Size(73, 26)
        Me.labelACSIMode.TabIndex = 27
        Me.labelACSIMode.Text = "False"
        Me.labelACSIMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLoadFactoryDefaults
        '
        Me.btnLoadFactoryDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btnLoadFactoryDefaults.ForeColor = System.Drawing.Color.Red
        Me.btnLoadFactoryDefaults.Location = New System.Drawing.Point(58, 40)
        Me.btnLoadFactoryDefaults.Name = "btnLoadFactoryDefaults"
        Me.btnLoadFactoryDefaults.Size = New System.Drawing.Size(120, 27)
        Me.btnLoadFactoryDefaults.TabIndex = 1
        Me.btnLoadFactoryDefaults.Text = "Load Factory Defaults"
        Me.btnLoadFactoryDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.checkKeepEthConfig)
        Me.GroupBox5.Controls.Add(Me.btnLoadFactoryDefaults)
        Me.GroupBox5.Location = New System.Drawing.Point(335, 447)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(244, 70)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Factory Reset"
        '
        'checkKeepEthConfig
        '
        Me.checkKeepEthConfig.AutoSize = True
        Me.checkKeepEthConfig.Location = New System.Drawing.Point(45, 19)
        Me.checkKeepEthConfig.Name = "checkKeepEthConfig"
        Me.checkKeepEthConfig.Size = New System.Drawing.Size(154, 17)
        Me.checkKeepEthConfig.TabIndex = 0
        Me.checkKeepEthConfig.Text = "Don't Clear Ethernet Config"
        Me.checkKeepEthConfig.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgDataVersions)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 523)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(833, 112)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Data Versions (DEBUG INFO)"
        '
        'dgDataVersions
        '
        Me.dgDataVersions.AllowUserToAddRows = False
        Me.dgDataVersions.AllowUserToDeleteRows = False
        Me.dgDataVersions.AllowUserToResizeColumns = False
        Me.dgDataVersions.AllowUserToResizeRows = False
        Me.dgDataVersions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgDataVersions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDataVersions.BackgroundColor = System.Drawing.Color.Silver
        Me.dgDataVersions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDataVersions.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgDataVersions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgDataVersions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDataVersions.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDataVersions.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgDataVersions.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgDataVersions.GridColor = System.Drawing.Color.White
        Me.dgDataVersions.Location = New System.Drawing.Point(4, 17)
        Me.dgDataVersions.MultiSelect = False
        Me.dgDataVersions.Name = "dgDataVersions"
        Me.dgDataVersions.ReadOnly = True
        Me.dgDataVersions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgDataVersions.RowHeadersVisible = False
        Me.dgDataVersions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDataVersions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgDataVersions.ShowEditingIcon = False
        Me.dgDataVersions.Size = New System.Drawing.Size(825, 89)
        Me.dgDataVersions.StandardTab = True
        Me.dgDataVersions.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LabelVLANError)
        Me.GroupBox7.Controls.Add(Me.numVlanAudio)
        Me.GroupBox7.Controls.Add(Me.btnVLANDefault)
        Me.GroupBox7.Controls.Add(Me.numVlanData)
        Me.GroupBox7.Controls.Add(Label34)
        Me.GroupBox7.Controls.Add(Label33)
        Me.GroupBox7.Location = New System.Drawing.Point(15, 447)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(314, 70)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "VLAN"
        '
        'LabelVLANError
        '
        Me.LabelVLANError.AutoSize = True
        Me.LabelVLANError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVLANError.ForeColor = System.Drawing.Color.Red
        Me.LabelVLANError.Location = New System.Drawing.Point(140, 10)
        Me.LabelVLANError.Name = "LabelVLANError"
        Me.LabelVLANError.Size = New System.Drawing.Size(51, 13)
        Me.LabelVLANError.TabIndex = 37
        Me.LabelVLANError.Text = "ERROR"
        Me.LabelVLANError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelVLANError.Visible = False
        '
        'numVlanAudio
        '
        Me.numVlanAudio.Location = New System.Drawing.Point(248, 23)
        Me.numVlanAudio.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.numVlanAudio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVlanAudio.Name = "numVlanAudio"
        Me.numVlanAudio.Size = New System.Drawing.Size(55, 20)
        Me.numVlanAudio.TabIndex = 1
        Me.numVlanAudio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numVlanAudio.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btnVLANDefault
        '
        Me.btnVLANDefault.Location = New System.Drawing.Point(94, 45)
        Me.btnVLANDefault.Name = "btnVLANDefault"
        Me.btnVLANDefault.Size = New System.Drawing.Size(131, 22)
        Me.btnVLANDefault.TabIndex = 2
        Me.btnVLANDefault.Text = "Load Default Values"
        Me.btnVLANDefault.UseVisualStyleBackColor = True
        '
        'numVlanData
        '
        Me.numVlanData.Location = New System.Drawing.Point(88, 23)
        Me.numVlanData.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.numVlanData.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVlanData.Name = "numVlanData"
        Me.numVlanData.Size = New System.Drawing.Size(55, 20)
        Me.numVlanData.TabIndex = 0
        Me.numVlanData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numVlanData.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numConductorPriority)
        Me.GroupBox3.Controls.Add(Label39)
        Me.GroupBox3.Location = New System.Drawing.Point(585, 447)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(263, 70)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cobranet Conductor Priority"
        '
        'numConductorPriority
        '
        Me.numConductorPriority.Location = New System.Drawing.Point(168, 31)
        Me.numConductorPriority.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numConductorPriority.Name = "numConductorPriority"
        Me.numConductorPriority.Size = New System.Drawing.Size(55, 20)
        Me.numConductorPriority.TabIndex = 0
        Me.numConductorPriority.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numConductorPriority.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'formSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(869, 693)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBoxSpecialFeat)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBack)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSystem"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Info & Configuration"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numPassL3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPassL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSpecialFeat.ResumeLayout(False)
        Me.GroupBoxSpecialFeat.PerformLayout()
        Me.PanelMasterSpecialFeat2.ResumeLayout(False)
        Me.PanelMasterSpecialFeat2.PerformLayout()
        CType(Me.numScreenSaverLO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numScreenSaverHI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMasterSpecialFeat1.ResumeLayout(False)
        Me.PanelMasterSpecialFeat1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgDataVersions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.numVlanAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVlanData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numConductorPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
