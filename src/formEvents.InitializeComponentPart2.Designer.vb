Partial Class formEvents
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label38 As System.Windows.Forms.Label
        Dim Label26 As System.Windows.Forms.Label
        Dim Label43 As System.Windows.Forms.Label
        Dim Label49 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim Label50 As System.Windows.Forms.Label
        Dim Label40 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label45 As System.Windows.Forms.Label
        Dim Label46 As System.Windows.Forms.Label
        Dim Label56 As System.Windows.Forms.Label
        Dim labelTimeFinish As System.Windows.Forms.Label
        Dim Label69 As System.Windows.Forms.Label
        Dim Label70 As System.Windows.Forms.Label
        Dim Label71 As System.Windows.Forms.Label
        Dim Label47 As System.Windows.Forms.Label
        Dim Label48 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Label58 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label59 As System.Windows.Forms.Label
        Dim Label61 As System.Windows.Forms.Label
        Dim Label62 As System.Windows.Forms.Label
        Dim Label65 As System.Windows.Forms.Label
        Dim Label68 As System.Windows.Forms.Label
        Dim Label72 As System.Windows.Forms.Label
        Dim Label73 As System.Windows.Forms.Label
        Dim Label64 As System.Windows.Forms.Label
        Dim Label76 As System.Windows.Forms.Label
        Dim Label77 As System.Windows.Forms.Label
        Dim Label81 As System.Windows.Forms.Label
        Dim Label82 As System.Windows.Forms.Label
        Dim Label83 As System.Windows.Forms.Label
        Dim Label86 As System.Windows.Forms.Label
        Dim Label87 As System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label38 = New System.Windows.Forms.Label()
        Label26 = New System.Windows.Forms.Label()
        Label43 = New System.Windows.Forms.Label()
        Label49 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label41 = New System.Windows.Forms.Label()
        Label50 = New System.Windows.Forms.Label()
        Label40 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label45 = New System.Windows.Forms.Label()
        Label46 = New System.Windows.Forms.Label()
        Label56 = New System.Windows.Forms.Label()
        labelTimeFinish = New System.Windows.Forms.Label()
        Label69 = New System.Windows.Forms.Label()
        Label70 = New System.Windows.Forms.Label()
        Label71 = New System.Windows.Forms.Label()
        Label47 = New System.Windows.Forms.Label()
        Label48 = New System.Windows.Forms.Label()
        Label57 = New System.Windows.Forms.Label()
        Label58 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label59 = New System.Windows.Forms.Label()
        Label61 = New System.Windows.Forms.Label()
        Label62 = New System.Windows.Forms.Label()
        Label65 = New System.Windows.Forms.Label()
        Label68 = New System.Windows.Forms.Label()
        Label72 = New System.Windows.Forms.Label()
        Label73 = New System.Windows.Forms.Label()
        Label64 = New System.Windows.Forms.Label()
        Label76 = New System.Windows.Forms.Label()
        Label77 = New System.Windows.Forms.Label()
        Label81 = New System.Windows.Forms.Label()
        Label82 = New System.Windows.Forms.Label()
        Label83 = New System.Windows.Forms.Label()
        Label86 = New System.Windows.Forms.Label()
        Label87 = New System.Windows.Forms.Label()
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(42, 15)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(103, 13)
        Label1.TabIndex = 30
        Label1.Text = "Triggers Total Count"
        '
        'Label5
        '
        Label5.Location = New System.Drawing.Point(5, 138)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(66, 44)
        Label5.TabIndex = 32
        Label5.Text = "Active Triggers"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(42, 39)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(114, 13)
        Label8.TabIndex = 32
        Label8.Text = "Conditions Total Count"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(42, 87)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(98, 13)
        Label9.TabIndex = 33
        Label9.Text = "Events Total Count"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(42, 63)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(100, 13)
        Label10.TabIndex = 34
        Label10.Text = "Actions Total Count"
        '
        'Label6
        '
        Label6.Location = New System.Drawing.Point(63, 138)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(66, 44)
        Label6.TabIndex = 35
        Label6.Text = "Active Conditions"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Label7.Location = New System.Drawing.Point(121, 138)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(66, 44)
        Label7.TabIndex = 36
        Label7.Text = "Active Events"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Label11.Location = New System.Drawing.Point(179, 138)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(66, 44)
        Label11.TabIndex = 37
        Label11.Text = "Events On Execution"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(16, 29)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(81, 13)
        Label38.TabIndex = 32
        Label38.Text = "Command Type"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(2, 3)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(64, 13)
        Label26.TabIndex = 33
        Label26.Text = "UDP Target"
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.Red
        Label43.Location = New System.Drawing.Point(197, 13)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(39, 17)
        Label43.TabIndex = 0
        Label43.Text = "Input"
        Label43.Visible = False
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Location = New System.Drawing.Point(18, 12)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(57, 13)
        Label49.TabIndex = 9
        Label49.Text = "Date Type"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(90, 13)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(155, 13)
        Label2.TabIndex = 4
        Label2.Text = "Select a free GPIO input to add"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = System.Drawing.Color.Red
        Label41.Location = New System.Drawing.Point(389, 7)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(71, 17)
        Label41.TabIndex = 0
        Label41.Text = "Command"
        Label41.Visible = False
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.Location = New System.Drawing.Point(24, 12)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(81, 13)
        Label50.TabIndex = 35
        Label50.Text = "Command Type"
        '
        'Label40
        '
        Label40.Location = New System.Drawing.Point(11, 16)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(42, 41)
        Label40.TabIndex = 3
        Label40.Text = "Trigger Type"
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(263, 20)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(24, 13)
        Label23.TabIndex = 9
        Label23.Text = "Min"
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Location = New System.Drawing.Point(210, 20)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(30, 13)
        Label45.TabIndex = 8
        Label45.Text = "Hour"
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(130, 5)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(24, 13)
        Label46.TabIndex = 20
        Label46.Text = "Min"
        '
        'Label56
        '
        Label56.AutoSize = True
        Label56.Location = New System.Drawing.Point(77, 5)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(30, 13)
        Label56.TabIndex = 19
        Label56.Text = "Hour"
        '
        'labelTimeFinish
        '
        labelTimeFinish.AutoSize = True
        labelTimeFinish.Location = New System.Drawing.Point(25, 24)
        labelTimeFinish.Name = "labelTimeFinish"
        labelTimeFinish.Size = New System.Drawing.Size(34, 13)
        labelTimeFinish.TabIndex = 22
        labelTimeFinish.Text = "Finish"
        labelTimeFinish.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.ForeColor = System.Drawing.Color.Red
        Label69.Location = New System.Drawing.Point(389, 7)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(42, 17)
        Label69.TabIndex = 5
        Label69.Text = "GPIO"
        Label69.Visible = False
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label70.ForeColor = System.Drawing.Color.Red
        Label70.Location = New System.Drawing.Point(344, 7)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(129, 17)
        Label70.TabIndex = 3
        Label70.Text = "Conditions / Events"
        Label70.Visible = False
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.Color.Red
        Label71.Location = New System.Drawing.Point(48, 124)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(39, 17)
        Label71.TabIndex = 18
        Label71.Text = "Time"
        Label71.Visible = False
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(18, 12)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(57, 13)
        Label47.TabIndex = 21
        Label47.Text = "Time Type"
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label48.Location = New System.Drawing.Point(10, 34)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(29, 13)
        Label48.TabIndex = 10
        Label48.Text = "Start"
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label57.Location = New System.Drawing.Point(10, 64)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(34, 13)
        Label57.TabIndex = 11
        Label57.Text = "Finish"
        '
        'Label58
        '
        Label58.AutoSize = True
        Label58.Location = New System.Drawing.Point(42, 11)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(206, 13)
        Label58.TabIndex = 18
        Label58.Text = "Select day(s) of the week to launch trigger"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(312, 20)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(26, 13)
        Label22.TabIndex = 25
        Label22.Text = "Sec"
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.Location = New System.Drawing.Point(179, 5)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(26, 13)
        Label59.TabIndex = 27
        Label59.Text = "Sec"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Location = New System.Drawing.Point(19, 84)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(60, 13)
        Label61.TabIndex = 32
        Label61.Text = "Repetitions"
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Location = New System.Drawing.Point(19, 29)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(50, 13)
        Label62.TabIndex = 34
        Label62.Text = "Message"
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Location = New System.Drawing.Point(359, 139)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(112, 13)
        Label65.TabIndex = 49
        Label65.Text = "Sequence Repetitions"
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Location = New System.Drawing.Point(135, 37)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(49, 13)
        Label68.TabIndex = 32
        Label68.Text = "Seconds"
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.Location = New System.Drawing.Point(87, 37)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(44, 13)
        Label72.TabIndex = 31
        Label72.Text = "Minutes"
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Location = New System.Drawing.Point(42, 37)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(35, 13)
        Label73.TabIndex = 29
        Label73.Text = "Hours"
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Location = New System.Drawing.Point(536, 175)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(110, 13)
        Label64.TabIndex = 51
        Label64.Text = "(Right click to edit list)"
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Location = New System.Drawing.Point(42, 111)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(120, 13)
        Label76.TabIndex = 45
        Label76.Text = "Evac Sequences Count"
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label77.ForeColor = System.Drawing.Color.Red
        Label77.Location = New System.Drawing.Point(555, 31)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(38, 17)
        Label77.TabIndex = 3
        Label77.Text = "ACSI"
        Label77.Visible = False
        '
        'Label81
        '
        Label81.AutoSize = True
        Label81.Location = New System.Drawing.Point(21, 3)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(109, 13)
        Label81.TabIndex = 40
        Label81.Text = "RS485 Port Selection"
        '
        'Label82
        '
        Label82.AutoSize = True
        Label82.Location = New System.Drawing.Point(2, 8)
        Label82.Name = "Label82"
        Label82.Size = New System.Drawing.Size(109, 13)
        Label82.TabIndex = 33
        Label82.Text = "RS485 Port Selection"
        '
        'Label83
        '
        Label83.AutoSize = True
        Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label83.ForeColor = System.Drawing.Color.Red
        Label83.Location = New System.Drawing.Point(478, 30)
        Label83.Name = "Label83"
        Label83.Size = New System.Drawing.Size(35, 17)
        Label83.TabIndex = 5
        Label83.Text = "SYS"
        Label83.Visible = False
        '
        'Label86
        '
        Label86.AutoSize = True
        Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label86.ForeColor = System.Drawing.Color.Red
        Label86.Location = New System.Drawing.Point(389, 7)
        Label86.Name = "Label86"
        Label86.Size = New System.Drawing.Size(29, 17)
        Label86.TabIndex = 5
        Label86.Text = "ECI"
        Label86.Visible = False
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.Location = New System.Drawing.Point(90, 31)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(95, 13)
        Label87.TabIndex = 4
        Label87.Text = "Select ECI number"
        '
        'labelTimeStart
        '
        Me.labelTimeStart.AutoSize = True
        Me.labelTimeStart.Location = New System.Drawing.Point(163, 39)
        Me.labelTimeStart.Name = "labelTimeStart"
        Me.labelTimeStart.Size = New System.Drawing.Size(29, 13)
        Me.labelTimeStart.TabIndex = 21
        Me.labelTimeStart.Text = "Start"
        Me.labelTimeStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(13, 509)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 28
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'txtTriggersCount
        '
        Me.txtTriggersCount.BackColor = System.Drawing.Color.White
        Me.txtTriggersCount.Location = New System.Drawing.Point(167, 11)
        Me.txtTriggersCount.Name = "txtTriggersCount"
        Me.txtTriggersCount.ReadOnly = True
        Me.txtTriggersCount.Size = New System.Drawing.Size(41, 20)
        Me.txtTriggersCount.TabIndex = 31
        Me.txtTriggersCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConditionsCount
        '
        Me.txtConditionsCount.BackColor = System.Drawing.Color.White
        Me.txtConditionsCount.Location = New System.Drawing.Point(167, 35)
        Me.txtConditionsCount.Name = "txtConditionsCount"
        Me.txtConditionsCount.ReadOnly = True
        Me.txtConditionsCount.Size = New System.Drawing.Size(41, 20)
        Me.txtConditionsCount.TabIndex = 31
        Me.txtConditionsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEventsOnExecution
        '
        Me.txtEventsOnExecution.BackColor = System.Drawing.Color.White
        Me.txtEventsOnExecution.Location = New System.Drawing.Point(187, 185)
        Me.txtEventsOnExecution.Multiline = True
        Me.txtEventsOnExecution.Name = "txtEventsOnExecution"
        Me.txtEventsOnExecution.ReadOnly = True
        Me.txtEventsOnExecution.Size = New System.Drawing.Size(50, 219)
        Me.txtEventsOnExecution.TabIndex = 39
        Me.txtEventsOnExecution.Text = "..."
        Me.txtEventsOnExecution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEventsActive
        '
        Me.txtEventsActive.BackColor = System.Drawing.Color.White
        Me.txtEventsActive.Location = New System.Drawing.Point(129, 185)
        Me.txtEventsActive.Multiline = True
        Me.txtEventsActive.Name = "txtEventsActive"
        Me.txtEventsActive.ReadOnly = True
        Me.txtEventsActive.Size = New System.Drawing.Size(50, 219)
        Me.txtEventsActive.TabIndex = 38
        Me.txtEventsActive.Text = "..."
        Me.txtEventsActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConditionsActive
        '
        Me.txtConditionsActive.BackColor = System.Drawing.Color.White
        Me.txtConditionsActive.Location = New System.Drawing.Point(71, 185)
        Me.txtConditionsActive.Multiline = True
        Me.txtConditionsActive.Name = "txtConditionsActive"
        Me.txtConditionsActive.ReadOnly = True
        Me.txtConditionsActive.Size = New System.Drawing.Size(50, 219)
        Me.txtConditionsActive.TabIndex = 34
        Me.txtConditionsActive.Text = "..."
        Me.txtConditionsActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTriggersActive
        '
        Me.txtTriggersActive.BackColor = System.Drawing.Color.White
        Me.txtTriggersActive.Location = New System.Drawing.Point(13, 185)
        Me.txtTriggersActive.Multiline = True
        Me.txtTriggersActive.Name = "txtTriggersActive"
        Me.txtTriggersActive.ReadOnly = True
        Me.txtTriggersActive.Size = New System.Drawing.Size(50, 219)
        Me.txtTriggersActive.TabIndex = 29
        Me.txtTriggersActive.Text = "..."
        Me.txtTriggersActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEventsCount
        '
        Me.txtEventsCount.BackColor = System.Drawing.Color.White
        Me.txtEventsCount.Location = New System.Drawing.Point(167, 83)
        Me.txtEventsCount.Name = "txtEventsCount"
        Me.txtEventsCount.ReadOnly = True
        Me.txtEventsCount.Size = New System.Drawing.Size(41, 20)
        Me.txtEventsCount.TabIndex = 31
        Me.txtEventsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtActionsCount
        '
        Me.txtActionsCount.BackColor = System.Drawing.Color.White
        Me.txtActionsCount.Location = New System.Drawing.Point(167, 59)
        Me.txtActionsCount.Name = "txtActionsCount"
        Me.txtActionsCount.ReadOnly = True
        Me.txtActionsCount.Size = New System.Drawing.Size(41, 20)
        Me.txtActionsCount.TabIndex = 35
        Me.txtActionsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainerTop
        '
        Me.SplitContainerTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainerTop.IsSplitterFixed = True
        Me.SplitContainerTop.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerTop.Name = "SplitContainerTop"
        '
        'SplitContainerTop.Panel1
        '
        Me.SplitContainerTop.Panel1.Controls.Add(Me.btnTEST_Encoder)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.btnFactoryReset)
        Me.SplitContainerTop.Panel1.Controls.Add(Label76)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.textEvacCount)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.btnExportEvents)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.btnImportEvents)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtActionsCount)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.btnBack)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtEventsOnExecution)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtEventsActive)
        Me.SplitContainerTop.Panel1.Controls.Add(Label10)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtTriggersActive)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtConditionsActive)
        Me.SplitContainerTop.Panel1.Controls.Add(Label9)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtEventsCount)
        Me.SplitContainerTop.Panel1.Controls.Add(Label11)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtTriggersCount)
        Me.SplitContainerTop.Panel1.Controls.Add(Label8)
        Me.SplitContainerTop.Panel1.Controls.Add(Label5)
        Me.SplitContainerTop.Panel1.Controls.Add(Label7)
        Me.SplitContainerTop.Panel1.Controls.Add(Me.txtConditionsCount)
        Me.SplitContainerTop.Panel1.Controls.Add(Label1)
        Me.SplitContainerTop.Panel1.Controls.Add(Label6)
        '
        'SplitContainerTop.Panel2
        '
        Me.SplitContainerTop.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainerTop.Size = New System.Drawing.Size(1137, 548)
        Me.SplitContainerTop.SplitterDistance = 252
        Me.SplitContainerTop.TabIndex = 36
        '
        'btnTEST_Encoder
        '
        Me.btnTEST_Encoder.Location = New System.Drawing.Point(93, 418)
        Me.btnTEST_Encoder.Name = "btnTEST_Encoder"
        Me.btnTEST_Encoder.Size = New System.Drawing.Size(144, 27)
        Me.btnTEST_Encoder.TabIndex = 32
        Me.btnTEST_Encoder.Text = "TEST ENCODER"
        Me.btnTEST_Encoder.UseVisualStyleBackColor = True
        '
        'btnFactoryReset
        '
        Me.btnFactoryReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactoryReset.ForeColor = System.Drawing.Color.Maroon
        Me.btnFactoryReset.Location = New System.Drawing.Point(93, 447)
        Me.btnFactoryReset.Name = "btnFactoryReset"
        Me.btnFactoryReset.Size = New System.Drawing.Size(144, 27)
        Me.btnFactoryReset.TabIndex = 46
        Me.btnFactoryReset.Text = "Events Factory Reset"
        Me.btnFactoryReset.UseVisualStyleBackColor = True
        '
        'textEvacCount
        '
        Me.textEvacCount.BackColor = System.Drawing.Color.White
        Me.textEvacCount.Location = New System.Drawing.Point(167, 107)
        Me.textEvacCount.Name = "textEvacCount"
        Me.textEvacCount.ReadOnly = True
        Me.textEvacCount.Size = New System.Drawing.Size(41, 20)
        Me.textEvacCount.TabIndex = 44
        Me.textEvacCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExportEvents
        '
        Me.btnExportEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportEvents.ForeColor = System.Drawing.Color.Black
        Me.btnExportEvents.Location = New System.Drawing.Point(93, 478)
        Me.btnExportEvents.Name = "btnExportEvents"
        Me.btnExportEvents.Size = New System.Drawing.Size(144, 27)
        Me.btnExportEvents.TabIndex = 43
        Me.btnExportEvents.Text = "Export Event Configuration"
        Me.btnExportEvents.UseVisualStyleBackColor = True
        '
        'btnImportEvents
        '
        Me.btnImportEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportEvents.ForeColor = System.Drawing.Color.Black
        Me.btnImportEvents.Location = New System.Drawing.Point(93, 509)
        Me.btnImportEvents.Name = "btnImportEvents"
        Me.btnImportEvents.Size = New System.Drawing.Size(144, 27)
        Me.btnImportEvents.TabIndex = 42
        Me.btnImportEvents.Text = "Import Event Configuration"
        Me.btnImportEvents.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPageTrig)
        Me.TabControl1.Controls.Add(Me.TabPageCond)
        Me.TabControl1.Controls.Add(Me.TabPageAct)
        Me.TabControl1.Controls.Add(Me.TabPageEvents)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(20, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(881, 548)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 35
        Me.TabControl1.TabStop = False
        '
        'TabPageTrig
        '
        Me.TabPageTrig.BackColor = System.Drawing.Color.Silver
        Me.TabPageTrig.Controls.Add(Me.SplitContainerTriggersTab)
        Me.TabPageTrig.Location = New System.Drawing.Point(4, 25)
        Me.TabPageTrig.Name = "TabPageTrig"
        Me.TabPageTrig.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTrig.Size = New System.Drawing.Size(873, 519)
        Me.TabPageTrig.TabIndex = 0
        Me.TabPageTrig.Text = "Triggers"
        '
        'SplitContainerTriggersTab
        '
        Me.SplitContainerTriggersTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerTriggersTab.IsSplitterFixed = True
        Me.SplitContainerTriggersTab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerTriggersTab.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainerTriggersTab.Name = "SplitContainerTriggersTab"
        Me.SplitContainerTriggersTab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerTriggersTab.Panel1
        '
        Me.SplitContainerTriggersTab.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainerTriggersTab.Panel1.Controls.Add(Me.SplitContainer9)
        '
        'SplitContainerTriggersTab.Panel2
        '
        Me.SplitContainerTriggersTab.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainerTriggersTab.Size = New System.Drawing.Size(867, 513)
        Me.SplitContainerTriggersTab.SplitterDistance = 255
        Me.SplitContainerTriggersTab.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnEditTrigger)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.txtTriggerDescr)
        Me.Panel1.Controls.Add(Me.txtTriggerName)
        Me.Panel1.Controls.Add(Me.btnAddTrigger)
        Me.Panel1.Location = New System.Drawing.Point(10, 190)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(670, 60)
        Me.Panel1.TabIndex = 31
        '
        'btnEditTrigger
        '
        Me.btnEditTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditTrigger.ForeColor = System.Drawing.Color.Navy
        Me.btnEditTrigger.Location = New System.Drawing.Point(495, 19)
        Me.btnEditTrigger.Name = "btnEditTrigger"
        Me.btnEditTrigger.Size = New System.Drawing.Size(79, 34)
        Me.btnEditTrigger.TabIndex = 56
        Me.btnEditTrigger.Text = "EDIT"
        Me.btnEditTrigger.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 36)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(96, 13)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "Trigger Description"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 15)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(71, 13)
        Me.Label53.TabIndex = 29
        Me.Label53.Text = "Trigger Name"
        '
        'txtTriggerDescr
        '
        Me.txtTriggerDescr.Location = New System.Drawing.Point(130, 33)
        Me.txtTriggerDescr.MaxLength = 64
        Me.txtTriggerDescr.Name = "txtTriggerDescr"
        Me.txtTriggerDescr.Size = New System.Drawing.Size(277, 20)
        Me.txtTriggerDescr.TabIndex = 13
        '
        'txtTriggerName
        '
        Me.txtTriggerName.Location = New System.Drawing.Point(130, 12)
        Me.txtTriggerName.MaxLength = 32
        Me.txtTriggerName.Name = "txtTriggerName"
        Me.txtTriggerName.Size = New System.Drawing.Size(277, 20)
        Me.txtTriggerName.TabIndex = 12
        '
        'btnAddTrigger
        '
        Me.btnAddTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTrigger.ForeColor = System.Drawing.Color.Green
        Me.btnAddTrigger.Location = New System.Drawing.Point(580, 19)
        Me.btnAddTrigger.Name = "btnAddTrigger"
        Me.btnAddTrigger.Size = New System.Drawing.Size(79, 34)
        Me.btnAddTrigger.TabIndex = 18
        Me.btnAddTrigger.TabStop = False
        Me.btnAddTrigger.Text = "ADD"
        Me.btnAddTrigger.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer9.IsSplitterFixed = True
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Label40)
        Me.SplitContainer9.Panel1.Controls.Add(Me.lbTriggerType)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigGPIO)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigACSI)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigInput)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigCondEvent)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigTime)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigCommand)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigDate)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelSysTrigger)
        Me.SplitContainer9.Panel2.Controls.Add(Me.PanelTrigECI)
        Me.SplitContainer9.Size = New System.Drawing.Size(867, 182)
        Me.SplitContainer9.SplitterDistance = 219
        Me.SplitContainer9.TabIndex = 12
        '
        'lbTriggerType
        '
        Me.lbTriggerType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTriggerType.ColumnWidth = 150
        Me.lbTriggerType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbTriggerType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTriggerType.FormattingEnabled = True
        Me.lbTriggerType.ItemHeight = 15
        Me.lbTriggerType.Items.AddRange(New Object() {"[G] GPIO Input", "[D] Date", "[T] Time", "[I] Input", "[U] UDP Command", "[R] RS485 Command", "[C] Condition", "[E] Event", "[A] ACSI Device", "[S] System Status", "[e] ECI Input"})
        Me.lbTriggerType.Location = New System.Drawing.Point(59, 7)
        Me.lbTriggerType.Name = "lbTriggerType"
        Me.lbTriggerType.Size = New System.Drawing.Size(141, 167)
        Me.lbTriggerType.TabIndex = 1
        Me.lbTriggerType.TabStop = False
        '
        'PanelTrigGPIO
        '
        Me.PanelTrigGPIO.Controls.Add(Label69)
        Me.PanelTrigGPIO.Controls.Add(Label2)
        Me.PanelTrigGPIO.Controls.Add(Me.lbTrigFreeGPIO)
        Me.PanelTrigGPIO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigGPIO.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigGPIO.Name = "PanelTrigGPIO"
        Me.PanelTrigGPIO.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigGPIO.TabIndex = 12
        '
        'lbTrigFreeGPIO
        '
        Me.lbTrigFreeGPIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTrigFreeGPIO.ColumnWidth = 150
        Me.lbTrigFreeGPIO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbTrigFreeGPIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTrigFreeGPIO.FormattingEnabled = True
        Me.lbTrigFreeGPIO.ItemHeight = 15
        Me.lbTrigFreeGPIO.Items.AddRange(New Object() {"None"})
        Me.lbTrigFreeGPIO.Location = New System.Drawing.Point(93, 30)
        Me.lbTrigFreeGPIO.MultiColumn = True
        Me.lbTrigFreeGPIO.Name = "lbTrigFreeGPIO"
        Me.lbTrigFreeGPIO.Size = New System.Drawing.Size(305, 137)
        Me.lbTrigFreeGPIO.TabIndex = 0
        '
        'PanelTrigACSI
        '
        Me.PanelTrigACSI.Controls.Add(Me.Label80)
        Me.PanelTrigACSI.Controls.Add(Me.Label79)
        Me.PanelTrigACSI.Controls.Add(Me.lbAcsiButton)
        Me.PanelTrigACSI.Controls.Add(Me.lbAcsiAddr)
        Me.PanelTrigACSI.Controls.Add(Label77)
        Me.PanelTrigACSI.Controls.Add(Me.lbAcsiType)
        Me.PanelTrigACSI.Controls.Add(Me.Label78)
        Me.PanelTrigACSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigACSI.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigACSI.Name = "PanelTrigACSI"
        Me.PanelTrigACSI.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigACSI.TabIndex = 17
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(339, 13)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(75, 13)
        Me.Label80.TabIndex = 7
        Me.Label80.Text = "Device Button"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(206, 14)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(66, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Device Addr"
        '
        'lbAcsiButton
        '
        Me.lbAcsiButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbAcsiButton.ColumnWidth = 150
        Me.lbAcsiButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAcsiButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAcsiButton.FormattingEnabled = True
        Me.lbAcsiButton.ItemHeight = 15
        Me.lbAcsiButton.Items.AddRange(New Object() {"<any>", "Button 1", "Button 2", "Button 3", "Button 4", "Button 5", "Button 6", "Button 7", "Button 8"})
        Me.lbAcsiButton.Location = New System.Drawing.Point(339, 30)
        Me.lbAcsiButton.Name = "lbAcsiButton"
        Me.lbAcsiButton.Size = New System.Drawing.Size(103, 137)
        Me.lbAcsiButton.TabIndex = 5
        '
        'lbAcsiAddr
        '
        Me.lbAcsiAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbAcsiAddr.ColumnWidth = 150
        Me.lbAcsiAddr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAcsiAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAcsiAddr.FormattingEnabled = True
        Me.lbAcsiAddr.ItemHeight = 15
        Me.lbAcsiAddr.Items.AddRange(New Object() {"<any>", "Addr 1", "Addr 2", "Addr 3", "Addr 4", "Addr 5", "Addr 6", "Addr 7", "Addr 8"})
        Me.lbAcsiAddr.Location = New System.Drawing.Point(206, 31)
        Me.lbAcsiAddr.Name = "lbAcsiAddr"
        Me.lbAcsiAddr.Size = New System.Drawing.Size(103, 137)
        Me.lbAcsiAddr.TabIndex = 4
        '
        'lbAcsiType
        '
        Me.lbAcsiType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbAcsiType.ColumnWidth = 150
        Me.lbAcsiType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAcsiType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAcsiType.FormattingEnabled = True
        Me.lbAcsiType.ItemHeight = 15
        Me.lbAcsiType.Items.AddRange(New Object() {"<any>", "MPS8Z", "Fire Panel"})
        Me.lbAcsiType.Location = New System.Drawing.Point(73, 31)
        Me.lbAcsiType.Name = "lbAcsiType"
        Me.lbAcsiType.Size = New System.Drawing.Size(103, 137)
        Me.lbAcsiType.TabIndex = 2
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(73, 14)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(68, 13)
        Me.Label78.TabIndex = 0
        Me.Label78.Text = "Device Type"
        '
        'PanelTrigInput
        '
        Me.PanelTrigInput.Controls.Add(Me.Label75)
        Me.PanelTrigInput.Controls.Add(Me.numTrigInputLevel)
        Me.PanelTrigInput.Controls.Add(Me.Label74)
        Me.PanelTrigInput.Controls.Add(Me.domTrigInpuntSource)
        Me.PanelTrigInput.Controls.Add(Label43)
        Me.PanelTrigInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigInput.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigInput.Name = "PanelTrigInput"
        Me.PanelTrigInput.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigInput.TabIndex = 14
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(165, 49)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(102, 13)
        Me.Label75.TabIndex = 15
        Me.Label75.Text = "Select Trigger Level"
        '
        'numTrigInputLevel
        '
        Me.numTrigInputLevel.Location = New System.Drawing.Point(165, 65)
        Me.numTrigInputLevel.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTrigInputLevel.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numTrigInputLevel.Name = "numTrigInputLevel"
        Me.numTrigInputLevel.Size = New System.Drawing.Size(81, 20)
        Me.numTrigInputLevel.TabIndex = 14
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(51, 49)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(74, 13)
        Me.Label74.TabIndex = 13
        Me.Label74.Text = "Select Source"
        '
        'domTrigInpuntSource
        '
        Me.domTrigInpuntSource.Items.Add("Any")
        Me.domTrigInpuntSource.Items.Add("Input #1")
        Me.domTrigInpuntSource.Items.Add("Input #2")
        Me.domTrigInpuntSource.Items.Add("Input #3")
        Me.domTrigInpuntSource.Items.Add("Input #4")
        Me.domTrigInpuntSource.Items.Add("Input #5")
        Me.domTrigInpuntSource.Items.Add("Mic")
        Me.domTrigInpuntSource.Items.Add("Record")
        Me.domTrigInpuntSource.Location = New System.Drawing.Point(51, 65)
        Me.domTrigInpuntSource.Name = "domTrigInpuntSource"
        Me.domTrigInpuntSource.Size = New System.Drawing.Size(84, 20)
        Me.domTrigInpuntSource.TabIndex = 1
        '
        'PanelTrigCondEvent
        '
        Me.PanelTrigCondEvent.Controls.Add(Label70)
        Me.PanelTrigCondEvent.Controls.Add(Me.lbTrigCondOrEvent)
        Me.PanelTrigCondEvent.Controls.Add(Me.labelConditionEventsForTrigger)
        Me.PanelTrigCondEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigCondEvent.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigCondEvent.Name = "PanelTrigCondEvent"
        Me.PanelTrigCondEvent.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigCondEvent.TabIndex = 16
        '
        'lbTrigCondOrEvent
        '
        Me.lbTrigCondOrEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTrigCondOrEvent.ColumnWidth = 150
        Me.lbTrigCondOrEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbTrigCondOrEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTrigCondOrEvent.FormattingEnabled = True
        Me.lbTrigCondOrEvent.ItemHeight = 15
        Me.lbTrigCondOrEvent.Location = New System.Drawing.Point(91, 30)
        Me.lbTrigCondOrEvent.Name = "lbTrigCondOrEvent"
        Me.lbTrigCondOrEvent.Size = New System.Drawing.Size(303, 137)
        Me.lbTrigCondOrEvent.TabIndex = 2
        '
        'labelConditionEventsForTrigger
        '
        Me.labelConditionEventsForTrigger.AutoSize = True
        Me.labelConditionEventsForTrigger.Location = New System.Drawing.Point(90, 13)
        Me.labelConditionEventsForTrigger.Name = "labelConditionEventsForTrigger"
        Me.labelConditionEventsForTrigger.Size = New System.Drawing.Size(90, 13)
        Me.labelConditionEventsForTrigger.TabIndex = 0
        Me.labelConditionEventsForTrigger.Text = "Condition / Event"
        '
        'PanelTrigTime
        '
        Me.PanelTrigTime.Controls.Add(Label22)
        Me.PanelTrigTime.Controls.Add(Me.numTimeStartSec)
        Me.PanelTrigTime.Controls.Add(Me.panelTimeFinish)
        Me.PanelTrigTime.Controls.Add(Label47)
        Me.PanelTrigTime.Controls.Add(Me.labelTimeStart)
        Me.PanelTrigTime.Controls.Add(Me.rbTrigTimePeriod)
        Me.PanelTrigTime.Controls.Add(Label23)
        Me.PanelTrigTime.Controls.Add(Me.rbTrigTimeSingle)
        Me.PanelTrigTime.Controls.Add(Label45)
        Me.PanelTrigTime.Controls.Add(Label71)
        Me.PanelTrigTime.Controls.Add(Me.numTimeStartMin)
        Me.PanelTrigTime.Controls.Add(Me.numTimeStartHour)
        Me.PanelTrigTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigTime.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigTime.Name = "PanelTrigTime"
        Me.PanelTrigTime.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigTime.TabIndex = 17
        '
        'numTimeStartSec
        '
        Me.numTimeStartSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeStartSec.Location = New System.Drawing.Point(300, 35)
        Me.numTimeStartSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numTimeStartSec.Name = "numTimeStartSec"
        Me.numTimeStartSec.Size = New System.Drawing.Size(50, 21)
        Me.numTimeStartSec.TabIndex = 8
        Me.numTimeStartSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panelTimeFinish
        '
        Me.panelTimeFinish.Controls.Add(Label59)
        Me.panelTimeFinish.Controls.Add(labelTimeFinish)
        Me.panelTimeFinish.Controls.Add(Me.numTimeFinishSec)
        Me.panelTimeFinish.Controls.Add(Label46)
        Me.panelTimeFinish.Controls.Add(Label56)
        Me.panelTimeFinish.Controls.Add(Me.numTimeFinishMin)
        Me.panelTimeFinish.Controls.Add(Me.numTimeFinishHour)
        Me.panelTimeFinish.Location = New System.Drawing.Point(133, 70)
        Me.panelTimeFinish.Name = "panelTimeFinish"
        Me.panelTimeFinish.Size = New System.Drawing.Size(295, 44)
        Me.panelTimeFinish.TabIndex = 23
        '
        'numTimeFinishSec
        '
        Me.numTimeFinishSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeFinishSec.Location = New System.Drawing.Point(167, 20)
        Me.numTimeFinishSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numTimeFinishSec.Name = "numTimeFinishSec"
        Me.numTimeFinishSec.Size = New System.Drawing.Size(50, 21)
        Me.numTimeFinishSec.TabIndex = 11
        Me.numTimeFinishSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numTimeFinishMin
        '
        Me.numTimeFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeFinishMin.Location = New System.Drawing.Point(117, 20)
        Me.numTimeFinishMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numTimeFinishMin.Name = "numTimeFinishMin"
        Me.numTimeFinishMin.Size = New System.Drawing.Size(50, 21)
        Me.numTimeFinishMin.TabIndex = 10
        Me.numTimeFinishMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numTimeFinishHour
        '
        Me.numTimeFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeFinishHour.Location = New System.Drawing.Point(67, 20)
        Me.numTimeFinishHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numTimeFinishHour.Name = "numTimeFinishHour"
        Me.numTimeFinishHour.Size = New System.Drawing.Size(50, 21)
        Me.numTimeFinishHour.TabIndex = 9
        Me.numTimeFinishHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbTrigTimePeriod
        '
        Me.rbTrigTimePeriod.AutoSize = True
        Me.rbTrigTimePeriod.Location = New System.Drawing.Point(21, 55)
        Me.rbTrigTimePeriod.Name = "rbTrigTimePeriod"
        Me.rbTrigTimePeriod.Size = New System.Drawing.Size(81, 17)
        Me.rbTrigTimePeriod.TabIndex = 20
        Me.rbTrigTimePeriod.Text = "Time Period"
        Me.rbTrigTimePeriod.UseVisualStyleBackColor = True
        '
        'rbTrigTimeSingle
        '
        Me.rbTrigTimeSingle.AutoSize = True
        Me.rbTrigTimeSingle.Checked = True
        Me.rbTrigTimeSingle.Location = New System.Drawing.Point(21, 31)
        Me.rbTrigTimeSingle.Name = "rbTrigTimeSingle"
        Me.rbTrigTimeSingle.Size = New System.Drawing.Size(76, 17)
        Me.rbTrigTimeSingle.TabIndex = 19
        Me.rbTrigTimeSingle.TabStop = True
        Me.rbTrigTimeSingle.Text = "Single time"
        Me.rbTrigTimeSingle.UseVisualStyleBackColor = True
        '
        'numTimeStartMin
        '
        Me.numTimeStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeStartMin.Location = New System.Drawing.Point(250, 35)
        Me.numTimeStartMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numTimeStartMin.Name = "numTimeStartMin"
        Me.numTimeStartMin.Size = New System.Drawing.Size(50, 21)
        Me.numTimeStartMin.TabIndex = 7
        Me.numTimeStartMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numTimeStartHour
        '
        Me.numTimeStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTimeStartHour.Location = New System.Drawing.Point(200, 35)
        Me.numTimeStartHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numTimeStartHour.Name = "numTimeStartHour"
        Me.numTimeStartHour.Size = New System.Drawing.Size(50, 21)
        Me.numTimeStartHour.TabIndex = 6
        Me.numTimeStartHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanelTrigCommand
        '
        Me.PanelTrigCommand.Controls.Add(Me.panelPort485selection)
        Me.PanelTrigCommand.Controls.Add(Me.Label51)
        Me.PanelTrigCommand.Controls.Add(Me.txtTrigCommand)
        Me.PanelTrigCommand.Controls.Add(Label50)
        Me.PanelTrigCommand.Controls.Add(Me.rbTrigCmdTypeHEX)
        Me.PanelTrigCommand.Controls.Add(Me.rbTrigCmdTypeASCII)
        Me.PanelTrigCommand.Controls.Add(Label41)
        Me.PanelTrigCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigCommand.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigCommand.Name = "PanelTrigCommand"
        Me.PanelTrigCommand.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigCommand.TabIndex = 13
        '
        'panelPort485selection
        '
        Me.panelPort485selection.Controls.Add(Label81)
        Me.panelPort485selection.Controls.Add(Me.rb485VA)
        Me.panelPort485selection.Controls.Add(Me.rb485PA)
        Me.panelPort485selection.Location = New System.Drawing.Point(3, 85)
        Me.panelPort485selection.Name = "panelPort485selection"
        Me.panelPort485selection.Size = New System.Drawing.Size(165, 69)
        Me.panelPort485selection.TabIndex = 39
        '
        'rb485VA
        '
        Me.rb485VA.AutoSize = True
        Me.rb485VA.Location = New System.Drawing.Point(36, 44)
        Me.rb485VA.Name = "rb485VA"
        Me.rb485VA.Size = New System.Drawing.Size(83, 17)
        Me.rb485VA.TabIndex = 4
        Me.rb485VA.Text = "Use VA Port"
        Me.rb485VA.UseVisualStyleBackColor = True
        '
        'rb485PA
        '
        Me.rb485PA.AutoSize = True
        Me.rb485PA.Checked = True
        Me.rb485PA.Location = New System.Drawing.Point(36, 21)
        Me.rb485PA.Name = "rb485PA"
        Me.rb485PA.Size = New System.Drawing.Size(113, 17)
        Me.rb485PA.TabIndex = 4
        Me.rb485PA.TabStop = True
        Me.rb485PA.Text = "Use PA Port (ETX)"
        Me.rb485PA.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(181, 12)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(94, 13)
        Me.Label51.TabIndex = 37
        Me.Label51.Text = "Command Content"
        '
        'txtTrigCommand
        '
        Me.txtTrigCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrigCommand.Location = New System.Drawing.Point(180, 30)
        Me.txtTrigCommand.MaxLength = 200
        Me.txtTrigCommand.Multiline = True
        Me.txtTrigCommand.Name = "txtTrigCommand"
        Me.txtTrigCommand.Size = New System.Drawing.Size(218, 92)
        Me.txtTrigCommand.TabIndex = 36
        '
        'rbTrigCmdTypeHEX
        '
        Me.rbTrigCmdTypeHEX.AutoSize = True
        Me.rbTrigCmdTypeHEX.Location = New System.Drawing.Point(39, 53)
        Me.rbTrigCmdTypeHEX.Name = "rbTrigCmdTypeHEX"
        Me.rbTrigCmdTypeHEX.Size = New System.Drawing.Size(77, 17)
        Me.rbTrigCmdTypeHEX.TabIndex = 33
        Me.rbTrigCmdTypeHEX.Text = "Hex Codes"
        Me.rbTrigCmdTypeHEX.UseVisualStyleBackColor = True
        '
        'rbTrigCmdTypeASCII
        '
        Me.rbTrigCmdTypeASCII.AutoSize = True
        Me.rbTrigCmdTypeASCII.Checked = True
        Me.rbTrigCmdTypeASCII.Location = New System.Drawing.Point(39, 30)
        Me.rbTrigCmdTypeASCII.Name = "rbTrigCmdTypeASCII"
        Me.rbTrigCmdTypeASCII.Size = New System.Drawing.Size(76, 17)
        Me.rbTrigCmdTypeASCII.TabIndex = 34
        Me.rbTrigCmdTypeASCII.TabStop = True
        Me.rbTrigCmdTypeASCII.Text = "ASCII Text"
        Me.rbTrigCmdTypeASCII.UseVisualStyleBackColor = True
        '
        'PanelTrigDate
        '
        Me.PanelTrigDate.Controls.Add(Me.rbTrigDatePeriod)
        Me.PanelTrigDate.Controls.Add(Me.rbTrigDateDayOfTheWeek)
        Me.PanelTrigDate.Controls.Add(Me.rbTrigDateSingle)
        Me.PanelTrigDate.Controls.Add(Label49)
        Me.PanelTrigDate.Controls.Add(Me.PanelDate)
        Me.PanelTrigDate.Controls.Add(Me.PanelDaysOfTheWeek)
        Me.PanelTrigDate.Controls.Add(Me.PanelDatePeriod)
        Me.PanelTrigDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigDate.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigDate.Name = "PanelTrigDate"
        Me.PanelTrigDate.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigDate.TabIndex = 15
        '
        'rbTrigDatePeriod
        '
        Me.rbTrigDatePeriod.AutoSize = True
        Me.rbTrigDatePeriod.Location = New System.Drawing.Point(21, 55)
        Me.rbTrigDatePeriod.Name = "rbTrigDatePeriod"
        Me.rbTrigDatePeriod.Size = New System.Drawing.Size(80, 17)
        Me.rbTrigDatePeriod.TabIndex = 15
        Me.rbTrigDatePeriod.Text = "Date period"
        Me.rbTrigDatePeriod.UseVisualStyleBackColor = True
        '
        'rbTrigDateDayOfTheWeek
        '
        Me.rbTrigDateDayOfTheWeek.AutoSize = True
        Me.rbTrigDateDayOfTheWeek.Location = New System.Drawing.Point(21, 79)
        Me.rbTrigDateDayOfTheWeek.Name = "rbTrigDateDayOfTheWeek"
        Me.rbTrigDateDayOfTheWeek.Size = New System.Drawing.Size(114, 17)
        Me.rbTrigDateDayOfTheWeek.TabIndex = 11
        Me.rbTrigDateDayOfTheWeek.Text = "Day(s) of the week"
        Me.rbTrigDateDayOfTheWeek.UseVisualStyleBackColor = True
        '
        'rbTrigDateSingle
        '
        Me.rbTrigDateSingle.AutoSize = True
        Me.rbTrigDateSingle.Checked = True
        Me.rbTrigDateSingle.Location = New System.Drawing.Point(21, 31)
        Me.rbTrigDateSingle.Name = "rbTrigDateSingle"
        Me.rbTrigDateSingle.Size = New System.Drawing.Size(78, 17)
        Me.rbTrigDateSingle.TabIndex = 10
        Me.rbTrigDateSingle.TabStop = True
        Me.rbTrigDateSingle.Text = "Single date"
        Me.rbTrigDateSingle.UseVisualStyleBackColor = True
        '
        'PanelDate
        '
        Me.PanelDate.Controls.Add(Me.SplitContainer10)
        Me.PanelDate.Location = New System.Drawing.Point(180, 5)
        Me.PanelDate.Name = "PanelDate"
        Me.PanelDate.Size = New System.Drawing.Size(356, 174)
        Me.PanelDate.TabIndex = 14
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.MonthCalendar1)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.panelDateItemsIgnore)
        Me.SplitContainer10.Size = New System.Drawing.Size(356, 174)
        Me.SplitContainer10.SplitterDistance = 248
        Me.SplitContainer10.TabIndex = 2
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MonthCalendar1.FirstDayOfWeek = System.Windows.Forms.Day.Sunday
        Me.MonthCalendar1.Location = New System.Drawing.Point(0, 0)
        Me.MonthCalendar1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.MinDate = New Date(2001, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 1
        Me.MonthCalendar1.TitleBackColor = System.Drawing.Color.Gainsboro
        Me.MonthCalendar1.TitleForeColor = System.Drawing.Color.Black
        Me.MonthCalendar1.TrailingForeColor = System.Drawing.Color.DarkGray
        '
        'panelDateItemsIgnore
        '
        Me.panelDateItemsIgnore.Controls.Add(Me.checkIgnoreDay)
        Me.panelDateItemsIgnore.Controls.Add(Me.checkIgnoreMonth)
        Me.panelDateItemsIgnore.Controls.Add(Me.checkIgnoreYear)
        Me.panelDateItemsIgnore.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelDateItemsIgnore.Location = New System.Drawing.Point(0, 0)
        Me.panelDateItemsIgnore.Name = "panelDateItemsIgnore"
        Me.panelDateItemsIgnore.Size = New System.Drawing.Size(84, 174)
        Me.panelDateItemsIgnore.TabIndex = 5
        '
        'checkIgnoreDay
        '
        Me.checkIgnoreDay.AutoSize = True
        Me.checkIgnoreDay.Location = New System.Drawing.Point(9, 98)
        Me.checkIgnoreDay.Name = "checkIgnoreDay"
        Me.checkIgnoreDay.Size = New System.Drawing.Size(66, 17)
        Me.checkIgnoreDay.TabIndex = 4
        Me.checkIgnoreDay.Text = "Any Day"
        Me.checkIgnoreDay.UseVisualStyleBackColor = True
        '
        'checkIgnoreMonth
        '
        Me.checkIgnoreMonth.AutoSize = True
        Me.checkIgnoreMonth.Location = New System.Drawing.Point(9, 79)
        Me.checkIgnoreMonth.Name = "checkIgnoreMonth"
        Me.checkIgnoreMonth.Size = New System.Drawing.Size(77, 17)
        Me.checkIgnoreMonth.TabIndex = 3
        Me.checkIgnoreMonth.Text = "Any Month"
        Me.checkIgnoreMonth.UseVisualStyleBackColor = True
        '
        'checkIgnoreYear
        '
        Me.checkIgnoreYear.AutoSize = True
        Me.checkIgnoreYear.Location = New System.Drawing.Point(9, 60)
        Me.checkIgnoreYear.Name = "checkIgnoreYear"
        Me.checkIgnoreYear.Size = New System.Drawing.Size(69, 17)
        Me.checkIgnoreYear.TabIndex = 2
        Me.checkIgnoreYear.Text = "Any Year"
        Me.checkIgnoreYear.UseVisualStyleBackColor = True
        '
        'PanelDaysOfTheWeek
        '
        Me.PanelDaysOfTheWeek.Controls.Add(Label58)
        Me.PanelDaysOfTheWeek.Controls.Add(Me.lbDaysOfTheWeek)
        Me.PanelDaysOfTheWeek.Location = New System.Drawing.Point(180, 5)
        Me.PanelDaysOfTheWeek.Name = "PanelDaysOfTheWeek"
        Me.PanelDaysOfTheWeek.Size = New System.Drawing.Size(356, 174)
        Me.PanelDaysOfTheWeek.TabIndex = 12
        '
        'lbDaysOfTheWeek
        '
        Me.lbDaysOfTheWeek.ColumnWidth = 35
        Me.lbDaysOfTheWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDaysOfTheWeek.FormattingEnabled = True
        Me.lbDaysOfTheWeek.ItemHeight = 15
        Me.lbDaysOfTheWeek.Items.AddRange(New Object() {"  Sunday", "  Monday", "  Tuesday", "  Wednesday", "  Thursday", "  Friday", "  Saturday"})
        Me.lbDaysOfTheWeek.Location = New System.Drawing.Point(57, 25)
        Me.lbDaysOfTheWeek.Name = "lbDaysOfTheWeek"
        Me.lbDaysOfTheWeek.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbDaysOfTheWeek.Size = New System.Drawing.Size(92, 124)
        Me.lbDaysOfTheWeek.TabIndex = 17
        '
        'PanelDatePeriod
        '
        Me.PanelDatePeriod.Controls.Add(Label57)
        Me.PanelDatePeriod.Controls.Add(Label48)
        Me.PanelDatePeriod.Controls.Add(Me.DateTimePickerFinish)
        Me.PanelDatePeriod.Controls.Add(Me.DateTimePickerStart)
        Me.PanelDatePeriod.Location = New System.Drawing.Point(180, 5)
        Me.PanelDatePeriod.Name = "PanelDatePeriod"
        Me.PanelDatePeriod.Size = New System.Drawing.Size(356, 174)
        Me.PanelDatePeriod.TabIndex = 16
        '
        'DateTimePickerFinish
        '
        Me.DateTimePickerFinish.CalendarTitleBackColor = System.Drawing.Color.Gainsboro
        Me.DateTimePickerFinish.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFinish.CalendarTrailingForeColor = System.Drawing.Color.DarkGray
        Me.DateTimePickerFinish.Location = New System.Drawing.Point(47, 60)
        Me.DateTimePickerFinish.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePickerFinish.MinDate = New Date(2001, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerFinish.Name = "DateTimePickerFinish"
        Me.DateTimePickerFinish.Size = New System.Drawing.Size(201, 20)
        Me.DateTimePickerFinish.TabIndex = 1
        '
        'DateTimePickerStart
        '
        Me.DateTimePickerStart.CalendarTitleBackColor = System.Drawing.Color.Gainsboro
        Me.DateTimePickerStart.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerStart.CalendarTrailingForeColor = System.Drawing.Color.DarkGray
        Me.DateTimePickerStart.Location = New System.Drawing.Point(47, 30)
        Me.DateTimePickerStart.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePickerStart.MinDate = New Date(2001, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerStart.Name = "DateTimePickerStart"
        Me.DateTimePickerStart.Size = New System.Drawing.Size(201, 20)
        Me.DateTimePickerStart.TabIndex = 0
        '
        'PanelSysTrigger
        '
        Me.PanelSysTrigger.Controls.Add(Me.Label85)
        Me.PanelSysTrigger.Controls.Add(Me.Label84)
        Me.PanelSysTrigger.Controls.Add(Me.listSysTrigEvents)
        Me.PanelSysTrigger.Controls.Add(Me.listSysTrigType)
        Me.PanelSysTrigger.Controls.Add(Label83)
        Me.PanelSysTrigger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSysTrigger.Location = New System.Drawing.Point(0, 0)
        Me.PanelSysTrigger.Name = "PanelSysTrigger"
        Me.PanelSysTrigger.Size = New System.Drawing.Size(644, 182)
        Me.PanelSysTrigger.TabIndex = 13
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(141, 26)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(35, 13)
        Me.Label85.TabIndex = 8
        Me.Label85.Text = "Event"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(41, 26)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(37, 13)
        Me.Label84.TabIndex = 7
        Me.Label84.Text = "Status"
        '
        'listSysTrigEvents
        '
        Me.listSysTrigEvents.FormattingEnabled = True
        Me.listSysTrigEvents.Items.AddRange(New Object() {"Enter", "Exit", "Active", "Inactive"})
        Me.listSysTrigEvents.Location = New System.Drawing.Point(141, 39)
        Me.listSysTrigEvents.Name = "listSysTrigEvents"
        Me.listSysTrigEvents.Size = New System.Drawing.Size(63, 95)
        Me.listSysTrigEvents.TabIndex = 6
        '
        'listSysTrigType
        '
        Me.listSysTrigType.FormattingEnabled = True
        Me.listSysTrigType.Items.AddRange(New Object() {"PA", "VA", "FLT", "DIS"})
        Me.listSysTrigType.Location = New System.Drawing.Point(44, 39)
        Me.listSysTrigType.Name = "listSysTrigType"
        Me.listSysTrigType.Size = New System.Drawing.Size(61, 95)
        Me.listSysTrigType.TabIndex = 6
        '
        'PanelTrigECI
        '
        Me.PanelTrigECI.Controls.Add(Me.numECITrig)
        Me.PanelTrigECI.Controls.Add(Label86)
        Me.PanelTrigECI.Controls.Add(Label87)
        Me.PanelTrigECI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTrigECI.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrigECI.Name = "PanelTrigECI"
        Me.PanelTrigECI.Size = New System.Drawing.Size(644, 182)
        Me.PanelTrigECI.TabIndex = 12
        '
        'numECITrig
        '
        Me.numECITrig.Location = New System.Drawing.Point(103, 47)
        Me.numECITrig.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numECITrig.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numECITrig.Name = "numECITrig"
        Me.numECITrig.Size = New System.Drawing.Size(100, 20)
        Me.numECITrig.TabIndex = 6
        Me.numECITrig.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 5)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label25)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer2.Size = New System.Drawing.Size(867, 249)
        Me.SplitContainer2.SplitterDistance = 25
        Me.SplitContainer2.TabIndex = 26
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Installed Triggers"
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.IsSplitterFixed = True
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.datagridTriggers)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.btnClearSelTrigger)
        Me.SplitContainer8.Panel2.Controls.Add(Me.btnClearAllTriggers)
        Me.SplitContainer8.Panel2MinSize = 30
        Me.SplitContainer8.Size = New System.Drawing.Size(867, 220)
        Me.SplitContainer8.SplitterDistance = 186
        Me.SplitContainer8.TabIndex = 25
        '
        'datagridTriggers
        '
        Me.datagridTriggers.AllowUserToAddRows = False
        Me.datagridTriggers.AllowUserToDeleteRows = False
        Me.datagridTriggers.AllowUserToResizeRows = False
        Me.datagridTriggers.BackgroundColor = System.Drawing.Color.Silver
        Me.datagridTriggers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.datagridTriggers.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.datagridTriggers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.datagridTriggers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.Column4, Me.Column15, Me.Column5, Me.DataGridViewTextBoxColumn16, Me.Column12})
        Me.datagridTriggers.ContextMenuStrip = Me.CommonContextMenuStrip
        Me.datagridTriggers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagridTriggers.Location = New System.Drawing.Point(0, 0)
        Me.datagridTriggers.Margin = New System.Windows.Forms.Padding(0)
        Me.datagridTriggers.MultiSelect = False
        Me.datagridTriggers.Name = "datagridTriggers"
        Me.datagridTriggers.ReadOnly = True
        Me.datagridTriggers.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.datagridTriggers.RowHeadersVisible = False
        Me.datagridTriggers.RowTemplate.Height = 18
        Me.datagridTriggers.RowTemplate.ReadOnly = True
        Me.datagridTriggers.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagridTriggers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagridTriggers.ShowCellToolTips = False
        Me.datagridTriggers.ShowEditingIcon = False
        Me.datagridTriggers.Size = New System.Drawing.Size(867, 186)
        Me.datagridTriggers.TabIndex = 23
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn13.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 40
        '
        'Column4
        '
        Me.Column4.HeaderText = "Code"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        '
        'Column15
        '
        Me.Column15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column15.HeaderText = "In use"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "Name"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 150
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn16.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column12.HeaderText = "Translation"
        Me.Column12.MinimumWidth = 200
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 200
        '
        'CommonContextMenuStrip
        '
        Me.CommonContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemEnable, Me.ToolStripMenuItemDisable, Me.ToolStripMenuItemLaunch, Me.ToolStripMenuItemStop, Me.ToolStripMenuItemClear, Me.ToolStripMenuItemClearAll})
        Me.CommonContextMenuStrip.Name = "CommonContextMenuStrip"
        Me.CommonContextMenuStrip.Size = New System.Drawing.Size(119, 136)
        '
        'ToolStripMenuItemEnable
        '
        Me.ToolStripMenuItemEnable.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemEnable.Name = "ToolStripMenuItemEnable"
        Me.ToolStripMenuItemEnable.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemEnable.Text = "Enable"
        '
        'ToolStripMenuItemDisable
        '
        Me.ToolStripMenuItemDisable.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemDisable.Name = "ToolStripMenuItemDisable"
        Me.ToolStripMenuItemDisable.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemDisable.Text = "Disable"
        '
        'ToolStripMenuItemLaunch
        '
        Me.ToolStripMenuItemLaunch.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemLaunch.Name = "ToolStripMenuItemLaunch"
        Me.ToolStripMenuItemLaunch.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemLaunch.Text = "Launch"
        '
        'ToolStripMenuItemStop
        '
        Me.ToolStripMenuItemStop.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemStop.Name = "ToolStripMenuItemStop"
        Me.ToolStripMenuItemStop.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemStop.Text = "Stop"
        '
        'ToolStripMenuItemClear
        '
        Me.ToolStripMenuItemClear.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemClear.Name = "ToolStripMenuItemClear"
        Me.ToolStripMenuItemClear.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemClear.Text = "Clear"
        '
        'ToolStripMenuItemClearAll
        '
        Me.ToolStripMenuItemClearAll.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemClearAll.Name = "ToolStripMenuItemClearAll"
        Me.ToolStripMenuItemClearAll.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItemClearAll.Text = "Clear All"
        '
        'btnClearSelTrigger
        '
        Me.btnClearSelTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSelTrigger.Location = New System.Drawing.Point(380, 5)
        Me.btnClearSelTrigger.Name = "btnClearSelTrigger"
        Me.btnClearSelTrigger.Size = New System.Drawing.Size(87, 20)
        Me.btnClearSelTrigger.TabIndex = 15
        Me.btnClearSelTrigger.Text = "Clear Selected"
        Me.btnClearSelTrigger.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearSelTrigger.UseVisualStyleBackColor = True
        '
        'btnClearAllTriggers
        '
        Me.btnClearAllTriggers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllTriggers.Location = New System.Drawing.Point(293, 5)
        Me.btnClearAllTriggers.Name = "btnClearAllTriggers"
        Me.btnClearAllTriggers.Size = New System.Drawing.Size(87, 20)
        Me.btnClearAllTriggers.TabIndex = 17
        Me.btnClearAllTriggers.Text = "Clear All"
        Me.btnClearAllTriggers.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearAllTriggers.UseVisualStyleBackColor = True
        '
        'TabPageCond
        '
        Me.TabPageCond.BackColor = System.Drawing.Color.Silver
        Me.TabPageCond.Controls.Add(Me.SplitContainerConditionsTab)
        Me.TabPageCond.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCond.Name = "TabPageCond"
        Me.TabPageCond.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCond.Size = New System.Drawing.Size(873, 519)
        Me.TabPageCond.TabIndex = 1
        Me.TabPageCond.Text = "Conditions"
        '
        'SplitContainerConditionsTab
        '
        Me.SplitContainerConditionsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerConditionsTab.IsSplitterFixed = True
        Me.SplitContainerConditionsTab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerConditionsTab.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainerConditionsTab.Name = "SplitContainerConditionsTab"
        Me.SplitContainerConditionsTab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerConditionsTab.Panel1
        '
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.chkConditionEnabled)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.lbTAvailable)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.txtExprBuilding)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.btnExprReset)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.txtExprRemainingSize)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainerConditionsTab.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainerConditionsTab.Panel2
        '
        Me.SplitContainerConditionsTab.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainerConditionsTab.Size = New System.Drawing.Size(867, 513)
        Me.SplitContainerConditionsTab.SplitterDistance = 255
        Me.SplitContainerConditionsTab.TabIndex = 18
        '
        'chkConditionEnabled
        '
        Me.chkConditionEnabled.AutoSize = True
        Me.chkConditionEnabled.Checked = True
        Me.chkConditionEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConditionEnabled.Location = New System.Drawing.Point(250, 127)
        Me.chkConditionEnabled.Name = "chkConditionEnabled"
        Me.chkConditionEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkConditionEnabled.TabIndex = 55
        Me.chkConditionEnabled.Text = "Enabled"
        Me.chkConditionEnabled.UseVisualStyleBackColor = True
        '
        'lbTAvailable
        '
        Me.lbTAvailable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTAvailable.ColumnWidth = 70
        Me.lbTAvailable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbTAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTAvailable.FormattingEnabled = True
        Me.lbTAvailable.ItemHeight = 15
        Me.lbTAvailable.Location = New System.Drawing.Point(13, 26)
        Me.lbTAvailable.Name = "lbTAvailable"
        Me.lbTAvailable.Size = New System.Drawing.Size(130, 152)
        Me.lbTAvailable.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(510, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Remaining Size ==>"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Available Triggers"
        '
        'txtExprBuilding
        '
        Me.txtExprBuilding.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExprBuilding.Location = New System.Drawing.Point(247, 26)
        Me.txtExprBuilding.MaxLength = 300
        Me.txtExprBuilding.Multiline = True
        Me.txtExprBuilding.Name = "txtExprBuilding"
        Me.txtExprBuilding.Size = New System.Drawing.Size(391, 60)
        Me.txtExprBuilding.TabIndex = 8
        '
        'btnExprReset
        '
        Me.btnExprReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExprReset.Location = New System.Drawing.Point(247, 88)
        Me.btnExprReset.Name = "btnExprReset"
        Me.btnExprReset.Size = New System.Drawing.Size(87, 20)
        Me.btnExprReset.TabIndex = 9
        Me.btnExprReset.TabStop = False
        Me.btnExprReset.Text = "Reset"
        Me.btnExprReset.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExprReset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnExprAddNOT)
        Me.GroupBox1.Controls.Add(Me.btnExprAddTrigg)
        Me.GroupBox1.Controls.Add(Me.btnExprAddAND)
        Me.GroupBox1.Controls.Add(Me.btnExprAddOR)
        Me.GroupBox1.Controls.Add(Me.btnExprAddBRACKET)
        Me.GroupBox1.Location = New System.Drawing.Point(158, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(75, 152)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'btnExprAddNOT
        '
        Me.btnExprAddNOT.Location = New System.Drawing.Point(4, 100)
        Me.btnExprAddNOT.Name = "btnExprAddNOT"
        Me.btnExprAddNOT.Size = New System.Drawing.Size(66, 23)
        Me.btnExprAddNOT.TabIndex = 6
        Me.btnExprAddNOT.TabStop = False
        Me.btnExprAddNOT.Text = "NOT >>"
        Me.btnExprAddNOT.UseVisualStyleBackColor = True
        '
        'btnExprAddTrigg
        '
        Me.btnExprAddTrigg.Location = New System.Drawing.Point(4, 14)
        Me.btnExprAddTrigg.Name = "btnExprAddTrigg"
        Me.btnExprAddTrigg.Size = New System.Drawing.Size(66, 23)
        Me.btnExprAddTrigg.TabIndex = 3
        Me.btnExprAddTrigg.TabStop = False
        Me.btnExprAddTrigg.Text = "TRIG >>"
        Me.btnExprAddTrigg.UseVisualStyleBackColor = True
        '
        'btnExprAddAND
        '
        Me.btnExprAddAND.Location = New System.Drawing.Point(4, 54)
        Me.btnExprAddAND.Name = "btnExprAddAND"
        Me.btnExprAddAND.Size = New System.Drawing.Size(66, 23)
        Me.btnExprAddAND.TabIndex = 4
        Me.btnExprAddAND.TabStop = False
        Me.btnExprAddAND.Text = "AND >>"
        Me.btnExprAddAND.UseVisualStyleBackColor = True
        '
        'btnExprAddOR
        '
        Me.btnExprAddOR.Location = New System.Drawing.Point(4, 77)
        Me.btnExprAddOR.Name = "btnExprAddOR"
        Me.btnExprAddOR.Size = New System.Drawing.Size(66, 23)
        Me.btnExprAddOR.TabIndex = 5
        Me.btnExprAddOR.TabStop = False
        Me.btnExprAddOR.Text = "OR >>"
        Me.btnExprAddOR.UseVisualStyleBackColor = True
        '
        'btnExprAddBRACKET
        '
        Me.btnExprAddBRACKET.Location = New System.Drawing.Point(4, 123)
        Me.btnExprAddBRACKET.Name = "btnExprAddBRACKET"
        Me.btnExprAddBRACKET.Size = New System.Drawing.Size(66, 23)
        Me.btnExprAddBRACKET.TabIndex = 7
        Me.btnExprAddBRACKET.TabStop = False
        Me.btnExprAddBRACKET.Text = "(   )   >>"
        Me.btnExprAddBRACKET.UseVisualStyleBackColor = True
        '
        'txtExprRemainingSize
        '
        Me.txtExprRemainingSize.BackColor = System.Drawing.Color.White
        Me.txtExprRemainingSize.Location = New System.Drawing.Point(611, 88)
        Me.txtExprRemainingSize.Name = "txtExprRemainingSize"
        Me.txtExprRemainingSize.ReadOnly = True
        Me.txtExprRemainingSize.Size = New System.Drawing.Size(27, 20)
        Me.txtExprRemainingSize.TabIndex = 10
        Me.txtExprRemainingSize.TabStop = False
        Me.txtExprRemainingSize.Text = "64"
        Me.txtExprRemainingSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(247, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Boolean Expresion Builder"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnEditCondition)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.txtCondDescr)
        Me.Panel2.Controls.Add(Me.txtCondName)
        Me.Panel2.Controls.Add(Me.btnAddCondition)
        Me.Panel2.Location = New System.Drawing.Point(10, 190)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(670, 60)
        Me.Panel2.TabIndex = 32
        '
        'btnEditCondition
        '
        Me.btnEditCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditCondition.ForeColor = System.Drawing.Color.Navy
        Me.btnEditCondition.Location = New System.Drawing.Point(495, 19)
        Me.btnEditCondition.Name = "btnEditCondition"
        Me.btnEditCondition.Size = New System.Drawing.Size(79, 34)
        Me.btnEditCondition.TabIndex = 56
        Me.btnEditCondition.Text = "EDIT"
        Me.btnEditCondition.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 36)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(107, 13)
        Me.Label54.TabIndex = 30
        Me.Label54.Text = "Condition Description"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 15)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(85, 13)
        Me.Label55.TabIndex = 29
        Me.Label55.Text = "Condtition Name"
        '
        'txtCondDescr
        '
        Me.txtCondDescr.Location = New System.Drawing.Point(130, 33)
        Me.txtCondDescr.MaxLength = 64
        Me.txtCondDescr.Name = "txtCondDescr"
        Me.txtCondDescr.Size = New System.Drawing.Size(277, 20)
        Me.txtCondDescr.TabIndex = 28
        '
        'txtCondName
        '
        Me.txtCondName.Location = New System.Drawing.Point(130, 12)
        Me.txtCondName.MaxLength = 32
        Me.txtCondName.Name = "txtCondName"
        Me.txtCondName.Size = New System.Drawing.Size(277, 20)
        Me.txtCondName.TabIndex = 27
        '
        'btnAddCondition
        '
        Me.btnAddCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCondition.ForeColor = System.Drawing.Color.Green
        Me.btnAddCondition.Location = New System.Drawing.Point(580, 19)
        Me.btnAddCondition.Name = "btnAddCondition"
        Me.btnAddCondition.Size = New System.Drawing.Size(79, 34)
        Me.btnAddCondition.TabIndex = 18
        Me.btnAddCondition.Text = "ADD"
        Me.btnAddCondition.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 5)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label21)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer3.Size = New System.Drawing.Size(867, 249)
        Me.SplitContainer3.SplitterDistance = 25
        Me.SplitContainer3.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(118, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Installed Conditions"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.IsSplitterFixed = True
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.datagridConditions)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.btnClearSelCond)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btnClearAllCond)
        Me.SplitContainer7.Panel2MinSize = 30
        Me.SplitContainer7.Size = New System.Drawing.Size(867, 220)
        Me.SplitContainer7.SplitterDistance = 186
        Me.SplitContainer7.TabIndex = 25
        '
        'datagridConditions
        '
        Me.datagridConditions.AllowUserToAddRows = False
        Me.datagridConditions.AllowUserToDeleteRows = False
        Me.datagridConditions.AllowUserToResizeRows = False
        Me.datagridConditions.BackgroundColor = System.Drawing.Color.Silver
        Me.datagridConditions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.datagridConditions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.datagridConditions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.datagridConditions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewCheckBoxColumn1, Me.Column11, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.datagridConditions.ContextMenuStrip = Me.CommonContextMenuStrip
        Me.datagridConditions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagridConditions.Location = New System.Drawing.Point(0, 0)
        Me.datagridConditions.Margin = New System.Windows.Forms.Padding(0)
        Me.datagridConditions.MultiSelect = False
        Me.datagridConditions.Name = "datagridConditions"
        Me.datagridConditions.ReadOnly = True
        Me.datagridConditions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.datagridConditions.RowHeadersVisible = False
        Me.datagridConditions.RowTemplate.Height = 18
        Me.datagridConditions.RowTemplate.ReadOnly = True
        Me.datagridConditions.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagridConditions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagridConditions.ShowCellToolTips = False
        Me.datagridConditions.ShowEditingIcon = False
        Me.datagridConditions.Size = New System.Drawing.Size(867, 186)
        Me.datagridConditions.TabIndex = 23
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn1.HeaderText = "In Use"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Width = 45
        '
        'Column11
        '
        Me.Column11.HeaderText = "Enabled"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 70
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.HeaderText = "Condition"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 160
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn11.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 160
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'btnClearSelCond
        '
        Me.btnClearSelCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSelCond.Location = New System.Drawing.Point(380, 5)
        Me.btnClearSelCond.Name = "btnClearSelCond"
        Me.btnClearSelCond.Size = New System.Drawing.Size(87, 20)
        Me.btnClearSelCond.TabIndex = 15
        Me.btnClearSelCond.TabStop = False
        Me.btnClearSelCond.Text = "Clear Selected"
        Me.btnClearSelCond.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearSelCond.UseVisualStyleBackColor = True
        '
        'btnClearAllCond
        '
        Me.btnClearAllCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllCond.Location = New System.Drawing.Point(293, 5)
        Me.btnClearAllCond.Name = "btnClearAllCond"
        Me.btnClearAllCond.Size = New System.Drawing.Size(87, 20)
        Me.btnClearAllCond.TabIndex = 17
        Me.btnClearAllCond.TabStop = False
        Me.btnClearAllCond.Text = "Clear All"
        Me.btnClearAllCond.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearAllCond.UseVisualStyleBackColor = True
        '
        'TabPageAct
        '
        Me.TabPageAct.BackColor = System.Drawing.Color.Silver
        Me.TabPageAct.Controls.Add(Me.SplitContainerActionsTab)
        Me.TabPageAct.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAct.Name = "TabPageAct"
        Me.TabPageAct.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAct.Size = New System.Drawing.Size(873, 519)
        Me.TabPageAct.TabIndex = 2
        Me.TabPageAct.Text = "Actions"
        '
        'SplitContainerActionsTab
        '
        Me.SplitContainerActionsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerActionsTab.IsSplitterFixed = True
        Me.SplitContainerActionsTab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerActionsTab.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainerActionsTab.Name = "SplitContainerActionsTab"
        Me.SplitContainerActionsTab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerActionsTab.Panel1
        '
        Me.SplitContainerActionsTab.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainerActionsTab.Panel1.Controls.Add(Me.SplitContainerActionsTop)
        '
        'SplitContainerActionsTab.Panel2
        '
        Me.SplitContainerActionsTab.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainerActionsTab.Size = New System.Drawing.Size(867, 513)
        Me.SplitContainerActionsTab.SplitterDistance = 256
        Me.SplitContainerActionsTab.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnEditAction)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.txtActionDesc)
        Me.Panel3.Controls.Add(Me.txtActionName)
        Me.Panel3.Controls.Add(Me.btnAddAction)
        Me.Panel3.Location = New System.Drawing.Point(10, 190)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(670, 60)
        Me.Panel3.TabIndex = 32
        '
        'btnEditAction
        '
        Me.btnEditAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditAction.ForeColor = System.Drawing.Color.Navy
        Me.btnEditAction.Location = New System.Drawing.Point(495, 19)
        Me.btnEditAction.Name = "btnEditAction"
        Me.btnEditAction.Size = New System.Drawing.Size(79, 34)
        Me.btnEditAction.TabIndex = 56
        Me.btnEditAction.Text = "EDIT"
        Me.btnEditAction.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Action Description"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Action Name"
        '
        'txtActionDesc
        '
        Me.txtActionDesc.Location = New System.Drawing.Point(130, 33)
        Me.txtActionDesc.MaxLength = 64
        Me.txtActionDesc.Name = "txtActionDesc"
        Me.txtActionDesc.Size = New System.Drawing.Size(277, 20)
        Me.txtActionDesc.TabIndex = 28
        '
        'txtActionName
        '
        Me.txtActionName.Location = New System.Drawing.Point(130, 12)
        Me.txtActionName.MaxLength = 32
        Me.txtActionName.Name = "txtActionName"
        Me.txtActionName.Size = New System.Drawing.Size(277, 20)
        Me.txtActionName.TabIndex = 27
        '
        'btnAddAction
        '
        Me.btnAddAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAction.ForeColor = System.Drawing.Color.Green
        Me.btnAddAction.Location = New System.Drawing.Point(580, 19)
        Me.btnAddAction.Name = "btnAddAction"
        Me.btnAddAction.Size = New System.Drawing.Size(79, 34)
        Me.btnAddAction.TabIndex = 18
        Me.btnAddAction.Text = "ADD"
        Me.btnAddAction.UseVisualStyleBackColor = True
        '
        'SplitContainerActionsTop
        '
        Me.SplitContainerActionsTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainerActionsTop.IsSplitterFixed = True
        Me.SplitContainerActionsTop.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerActionsTop.Name = "SplitContainerActionsTop"
        '
        'SplitContainerActionsTop.Panel1
        '
        Me.SplitContainerActionsTop.Panel1.Controls.Add(Me.Label28)
        Me.SplitContainerActionsTop.Panel1.Controls.Add(Me.lbAAvailable)
        '
        'SplitContainerActionsTop.Panel2
        '
        Me.SplitContainerActionsTop.Panel2.Controls.Add(Me.SplitContainerActionsTopLeft)
        Me.SplitContainerActionsTop.Size = New System.Drawing.Size(867, 183)
        Me.SplitContainerActionsTop.SplitterDistance = 211
        Me.SplitContainerActionsTop.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(36, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 15)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "1º Select Action"
        '
        'lbAAvailable
        '
        Me.lbAAvailable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbAAvailable.ColumnWidth = 70
        Me.lbAAvailable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAAvailable.FormattingEnabled = True
        Me.lbAAvailable.ItemHeight = 15
        Me.lbAAvailable.Items.AddRange(New Object() {"Route Source", "Set Volume", "Set Volume Increment", "Set Mute", "Send UDP Command", "Send RS485 Command", "Set GPIO", "Play Message", "Delay", "Undo Changes", "Execute Other Actions", "Enter EMG Status", "Exit EMG Status"})
        Me.lbAAvailable.Location = New System.Drawing.Point(11, 21)
        Me.lbAAvailable.Name = "lbAAvailable"
        Me.lbAAvailable.Size = New System.Drawing.Size(140, 152)
        Me.lbAAvailable.TabIndex = 1
        Me.lbAAvailable.TabStop = False
        '
        'SplitContainerActionsTopLeft
        '
        Me.SplitContainerActionsTopLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerActionsTopLeft.IsSplitterFixed = True
        Me.SplitContainerActionsTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerActionsTopLeft.Name = "SplitContainerActionsTopLeft"
        '
        'SplitContainerActionsTopLeft.Panel1
        '
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1Source)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1Volume)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1OtherActions)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1Command)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1PlayMsg)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1None)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.panelOp1Delay)
        Me.SplitContainerActionsTopLeft.Panel1.Controls.Add(Me.PanelOp1Boolean)
        '
        'SplitContainerActionsTopLeft.Panel2
        '
        Me.SplitContainerActionsTopLeft.Panel2.Controls.Add(Me.PanelOp2Dest)
        Me.SplitContainerActionsTopLeft.Panel2.Controls.Add(Me.PanelOp2None)
        Me.SplitContainerActionsTopLeft.Panel2.Controls.Add(Me.PanelOp2Command)
        Me.SplitContainerActionsTopLeft.Size = New System.Drawing.Size(652, 183)
        Me.SplitContainerActionsTopLeft.SplitterDistance = 287
        Me.SplitContainerActionsTopLeft.TabIndex = 0
        '
        'PanelOp1Source
        '
        Me.PanelOp1Source.Controls.Add(Me.Label36)
        Me.PanelOp1Source.Controls.Add(Me.lbOp1Source)
        Me.PanelOp1Source.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1Source.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1Source.Name = "PanelOp1Source"
        Me.PanelOp1Source.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1Source.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(61, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(97, 15)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "2º Select Source"
        '
        'lbOp1Source
        '
        Me.lbOp1Source.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOp1Source.ColumnWidth = 70
        Me.lbOp1Source.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbOp1Source.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOp1Source.FormattingEnabled = True
        Me.lbOp1Source.ItemHeight = 15
        Me.lbOp1Source.Items.AddRange(New Object() {"None", "Source 1", "Source 2", "Source 3", "Source 4", "Source 5", "Message", "Source 9 (CN)", "Source 10 (CN)", "Source 11 (CN)", "Source 12 (CN)", "Source 13 (CN)", "Source 14 (CN)", "Source 15 (CN)"})
        Me.lbOp1Source.Location = New System.Drawing.Point(72, 21)
        Me.lbOp1Source.Name = "lbOp1Source"
        Me.lbOp1Source.Size = New System.Drawing.Size(112, 152)
        Me.lbOp1Source.TabIndex = 2
        '
        'PanelOp1Volume
        '
        Me.PanelOp1Volume.Controls.Add(Me.numActionVolume)
        Me.PanelOp1Volume.Controls.Add(Me.Label31)
        Me.PanelOp1Volume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1Volume.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1Volume.Name = "PanelOp1Volume"
        Me.PanelOp1Volume.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1Volume.TabIndex = 1
        '
        'numActionVolume
        '
        Me.numActionVolume.Location = New System.Drawing.Point(54, 30)
        Me.numActionVolume.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numActionVolume.Name = "numActionVolume"
        Me.numActionVolume.Size = New System.Drawing.Size(111, 20)
        Me.numActionVolume.TabIndex = 1
        Me.numActionVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(59, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 15)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "2º Select Volume"
        '
        'PanelOp1OtherActions
        '
        Me.PanelOp1OtherActions.Controls.Add(Me.lbOtherActions)
        Me.PanelOp1OtherActions.Controls.Add(Me.Label42)
        Me.PanelOp1OtherActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1OtherActions.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1OtherActions.Name = "PanelOp1OtherActions"
        Me.PanelOp1OtherActions.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1OtherActions.TabIndex = 4
        '
        'lbOtherActions
        '
        Me.lbOtherActions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOtherActions.ColumnWidth = 60
        Me.lbOtherActions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbOtherActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOtherActions.FormattingEnabled = True
        Me.lbOtherActions.ItemHeight = 15
        Me.lbOtherActions.Location = New System.Drawing.Point(32, 30)
        Me.lbOtherActions.MultiColumn = True
        Me.lbOtherActions.Name = "lbOtherActions"
        Me.lbOtherActions.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbOtherActions.Size = New System.Drawing.Size(154, 137)
        Me.lbOtherActions.TabIndex = 27
        Me.lbOtherActions.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(18, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(183, 15)
        Me.Label42.TabIndex = 26
        Me.Label42.Text = "2º Select Which Actions Will Run"
        '
        'PanelOp1Command
        '
        Me.PanelOp1Command.Controls.Add(Me.PanelRS485_port)
        Me.PanelOp1Command.Controls.Add(Me.PanelUDP_Params)
        Me.PanelOp1Command.Controls.Add(Label38)
        Me.PanelOp1Command.Controls.Add(Me.rbCommandHex)
        Me.PanelOp1Command.Controls.Add(Me.rbCommandAscii)
        Me.PanelOp1Command.Controls.Add(Me.Label32)
        Me.PanelOp1Command.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1Command.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1Command.Name = "PanelOp1Command"
        Me.PanelOp1Command.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1Command.TabIndex = 3
        '
        'PanelRS485_port
        '
        Me.PanelRS485_port.Controls.Add(Me.rbPortVA_Action485)
        Me.PanelRS485_port.Controls.Add(Me.rbPortPA_Action485)
        Me.PanelRS485_port.Controls.Add(Label82)
        Me.PanelRS485_port.Location = New System.Drawing.Point(14, 77)
        Me.PanelRS485_port.Name = "PanelRS485_port"
        Me.PanelRS485_port.Size = New System.Drawing.Size(188, 93)
        Me.PanelRS485_port.TabIndex = 34
        '
        'rbPortVA_Action485
        '
        Me.rbPortVA_Action485.AutoSize = True
        Me.rbPortVA_Action485.Location = New System.Drawing.Point(29, 59)
        Me.rbPortVA_Action485.Name = "rbPortVA_Action485"
        Me.rbPortVA_Action485.Size = New System.Drawing.Size(60, 17)
        Me.rbPortVA_Action485.TabIndex = 34
        Me.rbPortVA_Action485.Text = "VA port"
        Me.rbPortVA_Action485.UseVisualStyleBackColor = True
        '
        'rbPortPA_Action485
        '
        Me.rbPortPA_Action485.AutoSize = True
        Me.rbPortPA_Action485.Checked = True
        Me.rbPortPA_Action485.Location = New System.Drawing.Point(29, 34)
        Me.rbPortPA_Action485.Name = "rbPortPA_Action485"
        Me.rbPortPA_Action485.Size = New System.Drawing.Size(90, 17)
        Me.rbPortPA_Action485.TabIndex = 34
        Me.rbPortPA_Action485.TabStop = True
        Me.rbPortPA_Action485.Text = "PA port (ETX)"
        Me.rbPortPA_Action485.UseVisualStyleBackColor = True
        '
        'PanelUDP_Params
        '
        Me.PanelUDP_Params.Controls.Add(Label26)
        Me.PanelUDP_Params.Controls.Add(Me.numPortUDP)
        Me.PanelUDP_Params.Controls.Add(Me.txtIP)
        Me.PanelUDP_Params.Controls.Add(Me.Label29)
        Me.PanelUDP_Params.Controls.Add(Me.Label27)
        Me.PanelUDP_Params.Location = New System.Drawing.Point(14, 80)
        Me.PanelUDP_Params.Name = "PanelUDP_Params"
        Me.PanelUDP_Params.Size = New System.Drawing.Size(188, 93)
        Me.PanelUDP_Params.TabIndex = 33
        '
        'numPortUDP
        '
        Me.numPortUDP.Location = New System.Drawing.Point(50, 60)
        Me.numPortUDP.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPortUDP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPortUDP.Name = "numPortUDP"
        Me.numPortUDP.Size = New System.Drawing.Size(124, 20)
        Me.numPortUDP.TabIndex = 31
        Me.numPortUDP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPortUDP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(50, 28)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(124, 20)
        Me.txtIP.TabIndex = 28
        Me.txtIP.Text = "192.168.0.100"
        Me.txtIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 62)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "Port"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(29, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 13)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "IP"
        '
        'rbCommandHex
        '
        Me.rbCommandHex.AutoSize = True
        Me.rbCommandHex.Location = New System.Drawing.Point(126, 50)
        Me.rbCommandHex.Name = "rbCommandHex"
        Me.rbCommandHex.Size = New System.Drawing.Size(77, 17)
        Me.rbCommandHex.TabIndex = 2
        Me.rbCommandHex.Text = "Hex Codes"
        Me.rbCommandHex.UseVisualStyleBackColor = True
        '
        'rbCommandAscii
        '
        Me.rbCommandAscii.AutoSize = True
        Me.rbCommandAscii.Checked = True
        Me.rbCommandAscii.Location = New System.Drawing.Point(43, 50)
        Me.rbCommandAscii.Name = "rbCommandAscii"
        Me.rbCommandAscii.Size = New System.Drawing.Size(76, 17)
        Me.rbCommandAscii.TabIndex = 3
        Me.rbCommandAscii.TabStop = True
        Me.rbCommandAscii.Text = "ASCII Text"
        Me.rbCommandAscii.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(37, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(154, 15)
        Me.Label32.TabIndex = 27
        Me.Label32.Text = "2º Select Command Config"
        '
        'PanelOp1PlayMsg
        '
        Me.PanelOp1PlayMsg.Controls.Add(Label62)
        Me.PanelOp1PlayMsg.Controls.Add(Me.cbMsgAvailable)
        Me.PanelOp1PlayMsg.Controls.Add(Label61)
        Me.PanelOp1PlayMsg.Controls.Add(Me.numMsgRepetitions)
        Me.PanelOp1PlayMsg.Controls.Add(Me.Label60)
        Me.PanelOp1PlayMsg.Controls.Add(Me.checkMsgLoop)
        Me.PanelOp1PlayMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1PlayMsg.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1PlayMsg.Name = "PanelOp1PlayMsg"
        Me.PanelOp1PlayMsg.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1PlayMsg.TabIndex = 5
        '
        'cbMsgAvailable
        '
        Me.cbMsgAvailable.FormattingEnabled = True
        Me.cbMsgAvailable.Items.AddRange(New Object() {""})
        Me.cbMsgAvailable.Location = New System.Drawing.Point(19, 46)
        Me.cbMsgAvailable.MaxDropDownItems = 20
        Me.cbMsgAvailable.Name = "cbMsgAvailable"
        Me.cbMsgAvailable.Size = New System.Drawing.Size(185, 21)
        Me.cbMsgAvailable.TabIndex = 33
        Me.cbMsgAvailable.TabStop = False
        '
        'numMsgRepetitions
        '
        Me.numMsgRepetitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numMsgRepetitions.Location = New System.Drawing.Point(19, 100)
        Me.numMsgRepetitions.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMsgRepetitions.Name = "numMsgRepetitions"
        Me.numMsgRepetitions.Size = New System.Drawing.Size(57, 21)
        Me.numMsgRepetitions.TabIndex = 31
        Me.numMsgRepetitions.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMsgRepetitions.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(55, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(109, 15)
        Me.Label60.TabIndex = 30
        Me.Label60.Text = "2º Select Message"
        '
        'checkMsgLoop
        '
        Me.checkMsgLoop.AutoSize = True
        Me.checkMsgLoop.Location = New System.Drawing.Point(85, 103)
        Me.checkMsgLoop.Name = "checkMsgLoop"
        Me.checkMsgLoop.Size = New System.Drawing.Size(80, 17)
        Me.checkMsgLoop.TabIndex = 29
        Me.checkMsgLoop.Text = "Loop Mode"
        Me.checkMsgLoop.UseVisualStyleBackColor = True
        '
        'PanelOp1None
        '
        Me.PanelOp1None.Controls.Add(Me.Label67)
        Me.PanelOp1None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1None.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1None.Name = "PanelOp1None"
        Me.PanelOp1None.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1None.TabIndex = 32
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Red
        Me.Label67.Location = New System.Drawing.Point(67, 35)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(37, 15)
        Me.Label67.TabIndex = 26
        Me.Label67.Text = "None"
        Me.Label67.Visible = False
        '
        'panelOp1Delay
        '
        Me.panelOp1Delay.Controls.Add(Label68)
        Me.panelOp1Delay.Controls.Add(Me.numDelaySec)
        Me.panelOp1Delay.Controls.Add(Label72)
        Me.panelOp1Delay.Controls.Add(Label73)
        Me.panelOp1Delay.Controls.Add(Me.numDelayMin)
        Me.panelOp1Delay.Controls.Add(Me.numDelayHour)
        Me.panelOp1Delay.Controls.Add(Me.Label66)
        Me.panelOp1Delay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelOp1Delay.Location = New System.Drawing.Point(0, 0)
        Me.panelOp1Delay.Name = "panelOp1Delay"
        Me.panelOp1Delay.Size = New System.Drawing.Size(287, 183)
        Me.panelOp1Delay.TabIndex = 31
        '
        'numDelaySec
        '
        Me.numDelaySec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDelaySec.Location = New System.Drawing.Point(134, 52)
        Me.numDelaySec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numDelaySec.Name = "numDelaySec"
        Me.numDelaySec.Size = New System.Drawing.Size(50, 21)
        Me.numDelaySec.TabIndex = 30
        Me.numDelaySec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numDelayMin
        '
        Me.numDelayMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDelayMin.Location = New System.Drawing.Point(84, 52)
        Me.numDelayMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numDelayMin.Name = "numDelayMin"
        Me.numDelayMin.Size = New System.Drawing.Size(50, 21)
        Me.numDelayMin.TabIndex = 28
        Me.numDelayMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numDelayHour
        '
        Me.numDelayHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDelayHour.Location = New System.Drawing.Point(34, 52)
        Me.numDelayHour.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numDelayHour.Name = "numDelayHour"
        Me.numDelayHour.Size = New System.Drawing.Size(50, 21)
        Me.numDelayHour.TabIndex = 27
        Me.numDelayHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(48, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(123, 15)
        Me.Label66.TabIndex = 26
        Me.Label66.Text = "2º Select Delay Value"
        '
        'PanelOp1Boolean
        '
        Me.PanelOp1Boolean.Controls.Add(Me.Label33)
        Me.PanelOp1Boolean.Controls.Add(Me.checkActionBoolean)
        Me.PanelOp1Boolean.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp1Boolean.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp1Boolean.Name = "PanelOp1Boolean"
        Me.PanelOp1Boolean.Size = New System.Drawing.Size(287, 183)
        Me.PanelOp1Boolean.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(65, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(89, 15)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "2º Select Value"
        '
        'checkActionBoolean
        '
        Me.checkActionBoolean.AutoSize = True
        Me.checkActionBoolean.Location = New System.Drawing.Point(77, 59)
        Me.checkActionBoolean.Name = "checkActionBoolean"
        Me.checkActionBoolean.Size = New System.Drawing.Size(65, 17)
        Me.checkActionBoolean.TabIndex = 29
        Me.checkActionBoolean.Text = "Enabled"
        Me.checkActionBoolean.UseVisualStyleBackColor = True
        '
        'PanelOp2Dest
        '
        Me.PanelOp2Dest.Controls.Add(Me.rbOp2Override)
        Me.PanelOp2Dest.Controls.Add(Me.rbOp2GPIO)
        Me.PanelOp2Dest.Controls.Add(Me.btnCleanOp2)
        Me.PanelOp2Dest.Controls.Add(Me.lbOp2Index)
        Me.PanelOp2Dest.Controls.Add(Me.rbOp2Zone)
        Me.PanelOp2Dest.Controls.Add(Me.rbOp2Source)
        Me.PanelOp2Dest.Controls.Add(Me.Label37)
        Me.PanelOp2Dest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp2Dest.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp2Dest.Name = "PanelOp2Dest"
        Me.PanelOp2Dest.Size = New System.Drawing.Size(361, 183)
        Me.PanelOp2Dest.TabIndex = 1
        '
        'rbOp2Override
        '
        Me.rbOp2Override.AutoSize = True
        Me.rbOp2Override.Location = New System.Drawing.Point(18, 99)
        Me.rbOp2Override.Name = "rbOp2Override"
        Me.rbOp2Override.Size = New System.Drawing.Size(65, 17)
        Me.rbOp2Override.TabIndex = 30
        Me.rbOp2Override.Text = "Override"
        Me.rbOp2Override.UseVisualStyleBackColor = True
        '
        'rbOp2GPIO
        '
        Me.rbOp2GPIO.AutoSize = True
        Me.rbOp2GPIO.Location = New System.Drawing.Point(18, 74)
        Me.rbOp2GPIO.Name = "rbOp2GPIO"
        Me.rbOp2GPIO.Size = New System.Drawing.Size(47, 17)
        Me.rbOp2GPIO.TabIndex = 29
        Me.rbOp2GPIO.Text = "Gpio"
        Me.rbOp2GPIO.UseVisualStyleBackColor = True
        '
        'btnCleanOp2
        '
        Me.btnCleanOp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCleanOp2.Location = New System.Drawing.Point(201, 159)
        Me.btnCleanOp2.Name = "btnCleanOp2"
        Me.btnCleanOp2.Size = New System.Drawing.Size(42, 20)
        Me.btnCleanOp2.TabIndex = 28
        Me.btnCleanOp2.Text = "Clean"
        Me.btnCleanOp2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCleanOp2.UseVisualStyleBackColor = True
        '
        'lbOp2Index
        '
        Me.lbOp2Index.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOp2Index.ColumnWidth = 46
        Me.lbOp2Index.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbOp2Index.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOp2Index.FormattingEnabled = True
        Me.lbOp2Index.ItemHeight = 15
        Me.lbOp2Index.Items.AddRange(New Object() {"All"})
        Me.lbOp2Index.Location = New System.Drawing.Point(85, 21)
        Me.lbOp2Index.MultiColumn = True
        Me.lbOp2Index.Name = "lbOp2Index"
        Me.lbOp2Index.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbOp2Index.Size = New System.Drawing.Size(158, 137)
        Me.lbOp2Index.TabIndex = 4
        Me.lbOp2Index.TabStop = False
        '
        'rbOp2Zone
        '
        Me.rbOp2Zone.AutoSize = True
        Me.rbOp2Zone.Checked = True
        Me.rbOp2Zone.Location = New System.Drawing.Point(18, 24)
        Me.rbOp2Zone.Name = "rbOp2Zone"
        Me.rbOp2Zone.Size = New System.Drawing.Size(50, 17)
        Me.rbOp2Zone.TabIndex = 3
        Me.rbOp2Zone.TabStop = True
        Me.rbOp2Zone.Text = "Zone"
        Me.rbOp2Zone.UseVisualStyleBackColor = True
        '
        'rbOp2Source
        '
        Me.rbOp2Source.AutoSize = True
        Me.rbOp2Source.Location = New System.Drawing.Point(18, 49)
        Me.rbOp2Source.Name = "rbOp2Source"
        Me.rbOp2Source.Size = New System.Drawing.Size(59, 17)
        Me.rbOp2Source.TabIndex = 2
        Me.rbOp2Source.Text = "Source"
        Me.rbOp2Source.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(71, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(134, 15)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "3º Select Destination(s)"
        '
        'PanelOp2None
        '
        Me.PanelOp2None.Controls.Add(Me.Label44)
        Me.PanelOp2None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp2None.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp2None.Name = "PanelOp2None"
        Me.PanelOp2None.Size = New System.Drawing.Size(361, 183)
        Me.PanelOp2None.TabIndex = 4
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(107, 81)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(54, 20)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "NONE"
        Me.Label44.Visible = False
        '
        'PanelOp2Command
        '
        Me.PanelOp2Command.Controls.Add(Me.Label30)
        Me.PanelOp2Command.Controls.Add(Me.Label34)
        Me.PanelOp2Command.Controls.Add(Me.txtCommand)
        Me.PanelOp2Command.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOp2Command.Location = New System.Drawing.Point(0, 0)
        Me.PanelOp2Command.Name = "PanelOp2Command"
        Me.PanelOp2Command.Size = New System.Drawing.Size(361, 183)
        Me.PanelOp2Command.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(22, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 13)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "Command Content"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(67, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(134, 15)
        Me.Label34.TabIndex = 27
        Me.Label34.Text = "3º Set Command Value"
        '
        'txtCommand
        '
        Me.txtCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommand.Location = New System.Drawing.Point(25, 49)
        Me.txtCommand.Multiline = True
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(218, 107)
        Me.txtCommand.TabIndex = 32
        Me.txtCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 4)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label20)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer4.Size = New System.Drawing.Size(867, 249)
        Me.SplitContainer4.SplitterDistance = 25
        Me.SplitContainer4.TabIndex = 26
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Installed Actions"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.IsSplitterFixed = True
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.datagridActions)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.btnClearSelAction)
        Me.SplitContainer6.Panel2.Controls.Add(Me.btnClearAllActions)
        Me.SplitContainer6.Panel2MinSize = 30
        Me.SplitContainer6.Size = New System.Drawing.Size(867, 220)
        Me.SplitContainer6.SplitterDistance = 186
        Me.SplitContainer6.TabIndex = 25
        '
        'datagridActions
        '
        Me.datagridActions.AllowUserToAddRows = False
        Me.datagridActions.AllowUserToDeleteRows = False
        Me.datagridActions.AllowUserToResizeRows = False
        Me.datagridActions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.datagridActions.BackgroundColor = System.Drawing.Color.Silver
        Me.datagridActions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.datagridActions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.datagridActions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.datagridActions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column13})
        Me.datagridActions.ContextMenuStrip = Me.CommonContextMenuStrip
        Me.datagridActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagridActions.Location = New System.Drawing.Point(0, 0)
        Me.datagridActions.Margin = New System.Windows.Forms.Padding(0)
        Me.datagridActions.MultiSelect = False
        Me.datagridActions.Name = "datagridActions"
        Me.datagridActions.ReadOnly = True
        Me.datagridActions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.datagridActions.RowHeadersVisible = False
        Me.datagridActions.RowTemplate.Height = 18
        Me.datagridActions.RowTemplate.ReadOnly = True
        Me.datagridActions.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagridActions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagridActions.ShowCellToolTips = False
        Me.datagridActions.ShowEditingIcon = False
        Me.datagridActions.Size = New System.Drawing.Size(867, 186)
        Me.datagridActions.TabIndex = 23
        Me.datagridActions.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn2.HeaderText = "In Use"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Width = 45
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn3.HeaderText = "Action"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 160
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn4.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 160
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.Column13.HeaderText = "Translation"
        Me.Column13.MinimumWidth = 200
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 200
        '
        'btnClearSelAction
        '
        Me.btnClearSelAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSelAction.Location = New System.Drawing.Point(380, 5)
        Me.btnClearSelAction.Name = "btnClearSelAction"
        Me.btnClearSelAction.Size = New System.Drawing.Size(87, 20)
        Me.btnClearSelAction.TabIndex = 15
        Me.btnClearSelAction.TabStop = False
        Me.btnClearSelAction.Text = "Clear Selected"
        Me.btnClearSelAction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearSelAction.UseVisualStyleBackColor = True
        '
        'btnClearAllActions
        '
        Me.btnClearAllActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllActions.Location = New System.Drawing.Point(293, 5)
        Me.btnClearAllActions.Name = "btnClearAllActions"
        Me.btnClearAllActions.Size = New System.Drawing.Size(87, 20)
        Me.btnClearAllActions.TabIndex = 17
        Me.btnClearAllActions.TabStop = False
        Me.btnClearAllActions.Text = "Clear All"
        Me.btnClearAllActions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearAllActions.UseVisualStyleBackColor = True
        '
        'TabPageEvents
        '
        Me.TabPageEvents.BackColor = System.Drawing.Color.Silver
        Me.TabPageEvents.Controls.Add(Me.SplitContainerEventsTab)
        Me.TabPageEvents.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEvents.Name = "TabPageEvents"
        Me.TabPageEvents.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEvents.Size = New System.Drawing.Size(873, 519)
        Me.TabPageEvents.TabIndex = 3
        Me.TabPageEvents.Text = "Events"
        '
        'SplitContainerEventsTab
        '
        Me.SplitContainerEventsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerEventsTab.IsSplitterFixed = True
        Me.SplitContainerEventsTab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerEventsTab.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainerEventsTab.Name = "SplitContainerEventsTab"
        Me.SplitContainerEventsTab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerEventsTab.Panel1
        '
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.chkEventEnabled)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.chkRememberTrigger)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.chkEvacSequence)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Label64)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.chkUndoActions)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Label65)
    End Sub
End Class
