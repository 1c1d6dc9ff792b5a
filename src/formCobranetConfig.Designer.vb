<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCobranetConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        GroupBoxInputs = New System.Windows.Forms.GroupBox()
        Panel8 = New System.Windows.Forms.Panel()
        comboSubMapIn8 = New System.Windows.Forms.ComboBox()
        numSlotIn8 = New System.Windows.Forms.DomainUpDown()
        Panel7 = New System.Windows.Forms.Panel()
        comboSubMapIn7 = New System.Windows.Forms.ComboBox()
        numSlotIn7 = New System.Windows.Forms.DomainUpDown()
        Panel6 = New System.Windows.Forms.Panel()
        comboSubMapIn6 = New System.Windows.Forms.ComboBox()
        numSlotIn6 = New System.Windows.Forms.DomainUpDown()
        Panel4 = New System.Windows.Forms.Panel()
        comboSubMapIn5 = New System.Windows.Forms.ComboBox()
        numSlotIn5 = New System.Windows.Forms.DomainUpDown()
        Panel3 = New System.Windows.Forms.Panel()
        comboSubMapIn4 = New System.Windows.Forms.ComboBox()
        numSlotIn4 = New System.Windows.Forms.DomainUpDown()
        Panel2 = New System.Windows.Forms.Panel()
        comboSubMapIn3 = New System.Windows.Forms.ComboBox()
        numSlotIn3 = New System.Windows.Forms.DomainUpDown()
        Panel1 = New System.Windows.Forms.Panel()
        comboSubMapIn2 = New System.Windows.Forms.ComboBox()
        numSlotIn2 = New System.Windows.Forms.DomainUpDown()
        Panel5 = New System.Windows.Forms.Panel()
        comboSubMapIn1 = New System.Windows.Forms.ComboBox()
        numSlotIn1 = New System.Windows.Forms.DomainUpDown()
        GroupBoxOutputs = New System.Windows.Forms.GroupBox()
        Panel9 = New System.Windows.Forms.Panel()
        comboSubMapOut8 = New System.Windows.Forms.ComboBox()
        numSlotOut8 = New System.Windows.Forms.DomainUpDown()
        Panel10 = New System.Windows.Forms.Panel()
        comboSubMapOut7 = New System.Windows.Forms.ComboBox()
        numSlotOut7 = New System.Windows.Forms.DomainUpDown()
        Panel11 = New System.Windows.Forms.Panel()
        comboSubMapOut6 = New System.Windows.Forms.ComboBox()
        numSlotOut6 = New System.Windows.Forms.DomainUpDown()
        Panel12 = New System.Windows.Forms.Panel()
        comboSubMapOut5 = New System.Windows.Forms.ComboBox()
        numSlotOut5 = New System.Windows.Forms.DomainUpDown()
        Panel13 = New System.Windows.Forms.Panel()
        comboSubMapOut4 = New System.Windows.Forms.ComboBox()
        numSlotOut4 = New System.Windows.Forms.DomainUpDown()
        Panel14 = New System.Windows.Forms.Panel()
        comboSubMapOut3 = New System.Windows.Forms.ComboBox()
        numSlotOut3 = New System.Windows.Forms.DomainUpDown()
        Panel15 = New System.Windows.Forms.Panel()
        comboSubMapOut2 = New System.Windows.Forms.ComboBox()
        numSlotOut2 = New System.Windows.Forms.DomainUpDown()
        Panel16 = New System.Windows.Forms.Panel()
        comboSubMapOut1 = New System.Windows.Forms.ComboBox()
        numSlotOut1 = New System.Windows.Forms.DomainUpDown()
        GroupBoxSlots = New System.Windows.Forms.GroupBox()
        slotOut4_bundle = New System.Windows.Forms.NumericUpDown()
        slotOut3_bundle = New System.Windows.Forms.NumericUpDown()
        slotOut2_bundle = New System.Windows.Forms.NumericUpDown()
        slotOut1_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn8_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn7_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn6_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn5_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn4_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn3_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn2_bundle = New System.Windows.Forms.NumericUpDown()
        slotIn1_bundle = New System.Windows.Forms.NumericUpDown()
        TimerRefresco = New System.Windows.Forms.Timer(components)
        btnBack = New System.Windows.Forms.Button()
        btnTESTconfig = New System.Windows.Forms.Button()
        btnFACTORYconfig = New System.Windows.Forms.Button()
        btnRouteAllCobranets = New System.Windows.Forms.Button()
        btnClearCobranetRouting = New System.Windows.Forms.Button()
        GroupBoxTools = New System.Windows.Forms.GroupBox()
        Dim Label17 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label22 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label2 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label3 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label5 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label6 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label7 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label8 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label9 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label10 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label11 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label12 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label13 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label14 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label15 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label16 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label20 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label4 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label18 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label19 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label21 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label23 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label24 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label26 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label25 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label27 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label28 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        GroupBoxInputs.SuspendLayout()
        Panel8.SuspendLayout()
        Panel7.SuspendLayout()
        Panel6.SuspendLayout()
        Panel4.SuspendLayout()
        Panel3.SuspendLayout()
        Panel2.SuspendLayout()
        Panel1.SuspendLayout()
        Panel5.SuspendLayout()
        GroupBoxOutputs.SuspendLayout()
        Panel9.SuspendLayout()
        Panel10.SuspendLayout()
        Panel11.SuspendLayout()
        Panel12.SuspendLayout()
        Panel13.SuspendLayout()
        Panel14.SuspendLayout()
        Panel15.SuspendLayout()
        Panel16.SuspendLayout()
        GroupBoxSlots.SuspendLayout()
        CType(slotOut4_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotOut3_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotOut2_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotOut1_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn8_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn7_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn6_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn5_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn4_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn3_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn2_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(slotIn1_bundle, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBoxTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(34, 21)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(58, 13)
        Label17.TabIndex = 0
        Label17.Text = "IN SLOT 1"
        Label17.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.Location = New System.Drawing.Point(206, 21)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(58, 13)
        Label22.TabIndex = 6
        Label22.Text = "IN SLOT 3"
        Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.SkyBlue
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(0, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(318, 42)
        Label2.TabIndex = 4
        Label2.Text = "COBRANET INPUT 3"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.SkyBlue
        Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(0, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(318, 42)
        Label3.TabIndex = 4
        Label3.Text = "COBRANET INPUT 4"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.SkyBlue
        Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(318, 42)
        Label1.TabIndex = 4
        Label1.Text = "COBRANET INPUT 2"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Label5.BackColor = System.Drawing.Color.SkyBlue
        Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(0, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(318, 42)
        Label5.TabIndex = 4
        Label5.Text = "COBRANET INPUT 5"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.BackColor = System.Drawing.Color.SkyBlue
        Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(0, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(318, 42)
        Label6.TabIndex = 4
        Label6.Text = "COBRANET INPUT 6"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.SkyBlue
        Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(0, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(318, 42)
        Label7.TabIndex = 4
        Label7.Text = "COBRANET INPUT 7"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Label8.BackColor = System.Drawing.Color.SkyBlue
        Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(0, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(318, 42)
        Label8.TabIndex = 4
        Label8.Text = "COBRANET INPUT 8"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.Color.Thistle
        Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Location = New System.Drawing.Point(0, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(318, 42)
        Label9.TabIndex = 4
        Label9.Text = "COBRANET OUTPUT 8"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Label10.BackColor = System.Drawing.Color.Thistle
        Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(0, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(318, 42)
        Label10.TabIndex = 4
        Label10.Text = "COBRANET OUTPUT 7"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.Color.Thistle
        Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.Location = New System.Drawing.Point(0, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(318, 42)
        Label11.TabIndex = 4
        Label11.Text = "COBRANET OUTPUT 6"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.Thistle
        Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(0, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(318, 42)
        Label12.TabIndex = 4
        Label12.Text = "COBRANET OUTPUT 5"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.Thistle
        Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(0, 0)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(318, 42)
        Label13.TabIndex = 4
        Label13.Text = "COBRANET OUTPUT 4"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Label14.BackColor = System.Drawing.Color.Thistle
        Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(0, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(318, 42)
        Label14.TabIndex = 4
        Label14.Text = "COBRANET OUTPUT 3"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Label15.BackColor = System.Drawing.Color.Thistle
        Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Label15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(0, 0)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(318, 42)
        Label15.TabIndex = 4
        Label15.Text = "COBRANET OUTPUT 2"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Label16.BackColor = System.Drawing.Color.Thistle
        Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.Location = New System.Drawing.Point(0, 0)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(318, 42)
        Label16.TabIndex = 4
        Label16.Text = "COBRANET OUTPUT 1"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.Location = New System.Drawing.Point(120, 21)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(58, 13)
        Label20.TabIndex = 3
        Label20.Text = "IN SLOT 2"
        Label20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.SkyBlue
        Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(0, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(318, 42)
        Label4.TabIndex = 4
        Label4.Text = "COBRANET INPUT 1"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.Location = New System.Drawing.Point(292, 21)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(58, 13)
        Label18.TabIndex = 9
        Label18.Text = "IN SLOT 4"
        Label18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.Location = New System.Drawing.Point(378, 21)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(58, 13)
        Label19.TabIndex = 11
        Label19.Text = "IN SLOT 5"
        Label19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.Location = New System.Drawing.Point(464, 21)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(58, 13)
        Label21.TabIndex = 13
        Label21.Text = "IN SLOT 6"
        Label21.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(636, 21)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(58, 13)
        Label23.TabIndex = 17
        Label23.Text = "IN SLOT 8"
        Label23.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(550, 21)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(58, 13)
        Label24.TabIndex = 15
        Label24.Text = "IN SLOT 7"
        Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.DarkRed
        Label26.Location = New System.Drawing.Point(206, 64)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(70, 13)
        Label26.TabIndex = 23
        Label26.Text = "OUT SLOT 3"
        Label26.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.DarkRed
        Label25.Location = New System.Drawing.Point(292, 64)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(70, 13)
        Label25.TabIndex = 25
        Label25.Text = "OUT SLOT 4"
        Label25.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.Color.DarkRed
        Label27.Location = New System.Drawing.Point(120, 64)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(70, 13)
        Label27.TabIndex = 21
        Label27.Text = "OUT SLOT 2"
        Label27.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.DarkRed
        Label28.Location = New System.Drawing.Point(34, 64)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(70, 13)
        Label28.TabIndex = 19
        Label28.Text = "OUT SLOT 1"
        Label28.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBoxInputs
        '
        GroupBoxInputs.Controls.Add(Me.Panel8)
        GroupBoxInputs.Controls.Add(Me.Panel7)
        GroupBoxInputs.Controls.Add(Me.Panel6)
        GroupBoxInputs.Controls.Add(Me.Panel4)
        GroupBoxInputs.Controls.Add(Me.Panel3)
        GroupBoxInputs.Controls.Add(Me.Panel2)
        GroupBoxInputs.Controls.Add(Me.Panel1)
        GroupBoxInputs.Controls.Add(Me.Panel5)
        GroupBoxInputs.Location = New System.Drawing.Point(23, 12)
        GroupBoxInputs.Name = "GroupBoxInputs"
        GroupBoxInputs.Size = New System.Drawing.Size(366, 436)
        GroupBoxInputs.TabIndex = 3
        GroupBoxInputs.TabStop = False
        GroupBoxInputs.Text = "CobraNet Inputs"
        '
        'Panel8
        '
        Panel8.Controls.Add(comboSubMapIn8)
        Panel8.Controls.Add(numSlotIn8)
        Panel8.Controls.Add(Label8)
        Panel8.Location = New System.Drawing.Point(22, 374)
        Panel8.Name = "Panel8"
        Panel8.Size = New System.Drawing.Size(318, 42)
        Panel8.TabIndex = 13
        '
        'comboSubMapIn8
        '
        comboSubMapIn8.FormattingEnabled = True
        comboSubMapIn8.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn8.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn8.Name = "comboSubMapIn8"
        comboSubMapIn8.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn8.TabIndex = 37
        '
        'numSlotIn8
        '
        numSlotIn8.Items.Add("In Slot 8")
        numSlotIn8.Items.Add("In Slot 7")
        numSlotIn8.Items.Add("In Slot 6")
        numSlotIn8.Items.Add("In Slot 5")
        numSlotIn8.Items.Add("In Slot 4")
        numSlotIn8.Items.Add("In Slot 3")
        numSlotIn8.Items.Add("In Slot 2")
        numSlotIn8.Items.Add("In Slot 1")
        numSlotIn8.Items.Add("None")
        numSlotIn8.Location = New System.Drawing.Point(1, 1)
        numSlotIn8.Name = "numSlotIn8"
        numSlotIn8.Size = New System.Drawing.Size(95, 20)
        numSlotIn8.TabIndex = 2
        numSlotIn8.Text = "xxxxxx"
        '
        'Panel7
        '
        Panel7.Controls.Add(comboSubMapIn7)
        Panel7.Controls.Add(numSlotIn7)
        Panel7.Controls.Add(Label7)
        Panel7.Location = New System.Drawing.Point(22, 325)
        Panel7.Name = "Panel7"
        Panel7.Size = New System.Drawing.Size(318, 42)
        Panel7.TabIndex = 11
        '
        'comboSubMapIn7
        '
        comboSubMapIn7.FormattingEnabled = True
        comboSubMapIn7.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn7.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn7.Name = "comboSubMapIn7"
        comboSubMapIn7.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn7.TabIndex = 36
        '
        'numSlotIn7
        '
        numSlotIn7.Items.Add("In Slot 8")
        numSlotIn7.Items.Add("In Slot 7")
        numSlotIn7.Items.Add("In Slot 6")
        numSlotIn7.Items.Add("In Slot 5")
        numSlotIn7.Items.Add("In Slot 4")
        numSlotIn7.Items.Add("In Slot 3")
        numSlotIn7.Items.Add("In Slot 2")
        numSlotIn7.Items.Add("In Slot 1")
        numSlotIn7.Items.Add("None")
        numSlotIn7.Location = New System.Drawing.Point(1, 1)
        numSlotIn7.Name = "numSlotIn7"
        numSlotIn7.Size = New System.Drawing.Size(95, 20)
        numSlotIn7.TabIndex = 2
        numSlotIn7.Text = "xxxxxx"
        '
        'Panel6
        '
        Panel6.Controls.Add(comboSubMapIn6)
        Panel6.Controls.Add(numSlotIn6)
        Panel6.Controls.Add(Label6)
        Panel6.Location = New System.Drawing.Point(22, 276)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(318, 42)
        Panel6.TabIndex = 10
        '
        'comboSubMapIn6
        '
        comboSubMapIn6.FormattingEnabled = True
        comboSubMapIn6.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn6.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn6.Name = "comboSubMapIn6"
        comboSubMapIn6.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn6.TabIndex = 35
        '
        'numSlotIn6
        '
        numSlotIn6.Items.Add("In Slot 8")
        numSlotIn6.Items.Add("In Slot 7")
        numSlotIn6.Items.Add("In Slot 6")
        numSlotIn6.Items.Add("In Slot 5")
        numSlotIn6.Items.Add("In Slot 4")
        numSlotIn6.Items.Add("In Slot 3")
        numSlotIn6.Items.Add("In Slot 2")
        numSlotIn6.Items.Add("In Slot 1")
        numSlotIn6.Items.Add("None")
        numSlotIn6.Location = New System.Drawing.Point(1, 1)
        numSlotIn6.Name = "numSlotIn6"
        numSlotIn6.Size = New System.Drawing.Size(95, 20)
        numSlotIn6.TabIndex = 2
        numSlotIn6.Text = "xxxxxx"
        '
        'Panel4
        '
        Panel4.Controls.Add(comboSubMapIn5)
        Panel4.Controls.Add(numSlotIn5)
        Panel4.Controls.Add(Label5)
        Panel4.Location = New System.Drawing.Point(22, 227)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(318, 42)
        Panel4.TabIndex = 9
        '
        'comboSubMapIn5
        '
        comboSubMapIn5.FormattingEnabled = True
        comboSubMapIn5.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn5.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn5.Name = "comboSubMapIn5"
        comboSubMapIn5.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn5.TabIndex = 34
        '
        'numSlotIn5
        '
        numSlotIn5.Items.Add("In Slot 8")
        numSlotIn5.Items.Add("In Slot 7")
        numSlotIn5.Items.Add("In Slot 6")
        numSlotIn5.Items.Add("In Slot 5")
        numSlotIn5.Items.Add("In Slot 4")
        numSlotIn5.Items.Add("In Slot 3")
        numSlotIn5.Items.Add("In Slot 2")
        numSlotIn5.Items.Add("In Slot 1")
        numSlotIn5.Items.Add("None")
        numSlotIn5.Location = New System.Drawing.Point(1, 1)
        numSlotIn5.Name = "numSlotIn5"
        numSlotIn5.Size = New System.Drawing.Size(95, 20)
        numSlotIn5.TabIndex = 2
        numSlotIn5.Text = "xxxxxx"
        '
        'Panel3
        '
        Panel3.Controls.Add(comboSubMapIn4)
        Panel3.Controls.Add(numSlotIn4)
        Panel3.Controls.Add(Label3)
        Panel3.Location = New System.Drawing.Point(22, 178)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(318, 42)
        Panel3.TabIndex = 8
        '
        'comboSubMapIn4
        '
        comboSubMapIn4.FormattingEnabled = True
        comboSubMapIn4.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn4.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn4.Name = "comboSubMapIn4"
        comboSubMapIn4.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn4.TabIndex = 33
        '
        'numSlotIn4
        '
        numSlotIn4.Items.Add("In Slot 8")
        numSlotIn4.Items.Add("In Slot 7")
        numSlotIn4.Items.Add("In Slot 6")
        numSlotIn4.Items.Add("In Slot 5")
        numSlotIn4.Items.Add("In Slot 4")
        numSlotIn4.Items.Add("In Slot 3")
        numSlotIn4.Items.Add("In Slot 2")
        numSlotIn4.Items.Add("In Slot 1")
        numSlotIn4.Items.Add("None")
        numSlotIn4.Location = New System.Drawing.Point(1, 1)
        numSlotIn4.Name = "numSlotIn4"
        numSlotIn4.Size = New System.Drawing.Size(95, 20)
        numSlotIn4.TabIndex = 2
        numSlotIn4.Text = "xxxxxx"
        '
        'Panel2
        '
        Panel2.Controls.Add(comboSubMapIn3)
        Panel2.Controls.Add(numSlotIn3)
        Panel2.Controls.Add(Label2)
        Panel2.Location = New System.Drawing.Point(22, 129)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(318, 42)
        Panel2.TabIndex = 7
        '
        'comboSubMapIn3
        '
        comboSubMapIn3.FormattingEnabled = True
        comboSubMapIn3.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn3.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn3.Name = "comboSubMapIn3"
        comboSubMapIn3.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn3.TabIndex = 32
        '
        'numSlotIn3
        '
        numSlotIn3.Items.Add("In Slot 8")
        numSlotIn3.Items.Add("In Slot 7")
        numSlotIn3.Items.Add("In Slot 6")
        numSlotIn3.Items.Add("In Slot 5")
        numSlotIn3.Items.Add("In Slot 4")
        numSlotIn3.Items.Add("In Slot 3")
        numSlotIn3.Items.Add("In Slot 2")
        numSlotIn3.Items.Add("In Slot 1")
        numSlotIn3.Items.Add("None")
        numSlotIn3.Location = New System.Drawing.Point(1, 1)
        numSlotIn3.Name = "numSlotIn3"
        numSlotIn3.Size = New System.Drawing.Size(95, 20)
        numSlotIn3.TabIndex = 2
        numSlotIn3.Text = "xxxxxx"
        '
        'Panel1
        '
        Panel1.Controls.Add(comboSubMapIn2)
        Panel1.Controls.Add(numSlotIn2)
        Panel1.Controls.Add(Label1)
        Panel1.Location = New System.Drawing.Point(22, 80)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(318, 42)
        Panel1.TabIndex = 6
        '
        'comboSubMapIn2
        '
        comboSubMapIn2.FormattingEnabled = True
        comboSubMapIn2.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn2.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn2.Name = "comboSubMapIn2"
        comboSubMapIn2.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn2.TabIndex = 31
        '
        'numSlotIn2
        '
        numSlotIn2.Items.Add("In Slot 8")
        numSlotIn2.Items.Add("In Slot 7")
        numSlotIn2.Items.Add("In Slot 6")
        numSlotIn2.Items.Add("In Slot 5")
        numSlotIn2.Items.Add("In Slot 4")
        numSlotIn2.Items.Add("In Slot 3")
        numSlotIn2.Items.Add("In Slot 2")
        numSlotIn2.Items.Add("In Slot 1")
        numSlotIn2.Items.Add("None")
        numSlotIn2.Location = New System.Drawing.Point(1, 1)
        numSlotIn2.Name = "numSlotIn2"
        numSlotIn2.Size = New System.Drawing.Size(95, 20)
        numSlotIn2.TabIndex = 2
        numSlotIn2.Text = "xxxxxx"
        '
        'Panel5
        '
        Panel5.Controls.Add(comboSubMapIn1)
        Panel5.Controls.Add(numSlotIn1)
        Panel5.Controls.Add(Label4)
        Panel5.Location = New System.Drawing.Point(22, 31)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(318, 42)
        Panel5.TabIndex = 5
        '
        'comboSubMapIn1
        '
        comboSubMapIn1.FormattingEnabled = True
        comboSubMapIn1.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapIn1.Location = New System.Drawing.Point(1, 20)
        comboSubMapIn1.Name = "comboSubMapIn1"
        comboSubMapIn1.Size = New System.Drawing.Size(95, 21)
        comboSubMapIn1.TabIndex = 30
        '
        'numSlotIn1
        '
        numSlotIn1.Items.Add("In Slot 8")
        numSlotIn1.Items.Add("In Slot 7")
        numSlotIn1.Items.Add("In Slot 6")
        numSlotIn1.Items.Add("In Slot 5")
        numSlotIn1.Items.Add("In Slot 4")
        numSlotIn1.Items.Add("In Slot 3")
        numSlotIn1.Items.Add("In Slot 2")
        numSlotIn1.Items.Add("In Slot 1")
        numSlotIn1.Items.Add("None")
        numSlotIn1.Location = New System.Drawing.Point(1, 1)
        numSlotIn1.Name = "numSlotIn1"
        numSlotIn1.Size = New System.Drawing.Size(95, 20)
        numSlotIn1.TabIndex = 2
        numSlotIn1.Text = "xxxxxx"
        '
        'GroupBoxOutputs
        '
        GroupBoxOutputs.Controls.Add(Me.Panel9)
        GroupBoxOutputs.Controls.Add(Me.Panel10)
        GroupBoxOutputs.Controls.Add(Me.Panel11)
        GroupBoxOutputs.Controls.Add(Me.Panel12)
        GroupBoxOutputs.Controls.Add(Me.Panel13)
        GroupBoxOutputs.Controls.Add(Me.Panel14)
        GroupBoxOutputs.Controls.Add(Me.Panel15)
        GroupBoxOutputs.Controls.Add(Me.Panel16)
        GroupBoxOutputs.Location = New System.Drawing.Point(422, 12)
        GroupBoxOutputs.Name = "GroupBoxOutputs"
        GroupBoxOutputs.Size = New System.Drawing.Size(366, 436)
        GroupBoxOutputs.TabIndex = 14
        GroupBoxOutputs.TabStop = False
        GroupBoxOutputs.Text = "CobraNet Outputs"
        '
        'Panel9
        '
        Panel9.Controls.Add(comboSubMapOut8)
        Panel9.Controls.Add(numSlotOut8)
        Panel9.Controls.Add(Label9)
        Panel9.Location = New System.Drawing.Point(22, 374)
        Panel9.Name = "Panel9"
        Panel9.Size = New System.Drawing.Size(318, 42)
        Panel9.TabIndex = 13
        '
        'comboSubMapOut8
        '
        comboSubMapOut8.FormattingEnabled = True
        comboSubMapOut8.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut8.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut8.Name = "comboSubMapOut8"
        comboSubMapOut8.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut8.TabIndex = 38
        '
        'numSlotOut8
        '
        numSlotOut8.Items.Add("Out Slot 4")
        numSlotOut8.Items.Add("Out Slot 3")
        numSlotOut8.Items.Add("Out Slot 2")
        numSlotOut8.Items.Add("Out Slot 1")
        numSlotOut8.Items.Add("None")
        numSlotOut8.Location = New System.Drawing.Point(222, 1)
        numSlotOut8.Name = "numSlotOut8"
        numSlotOut8.Size = New System.Drawing.Size(95, 20)
        numSlotOut8.TabIndex = 2
        numSlotOut8.Text = "xxxxxx"
        '
        'Panel10
        '
        Panel10.Controls.Add(comboSubMapOut7)
        Panel10.Controls.Add(numSlotOut7)
        Panel10.Controls.Add(Label10)
        Panel10.Location = New System.Drawing.Point(22, 325)
        Panel10.Name = "Panel10"
        Panel10.Size = New System.Drawing.Size(318, 42)
        Panel10.TabIndex = 11
        '
        'comboSubMapOut7
        '
        comboSubMapOut7.FormattingEnabled = True
        comboSubMapOut7.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut7.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut7.Name = "comboSubMapOut7"
        comboSubMapOut7.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut7.TabIndex = 37
        '
        'numSlotOut7
        '
        numSlotOut7.Items.Add("Out Slot 4")
        numSlotOut7.Items.Add("Out Slot 3")
        numSlotOut7.Items.Add("Out Slot 2")
        numSlotOut7.Items.Add("Out Slot 1")
        numSlotOut7.Items.Add("None")
        numSlotOut7.Location = New System.Drawing.Point(222, 1)
        numSlotOut7.Name = "numSlotOut7"
        numSlotOut7.Size = New System.Drawing.Size(95, 20)
        numSlotOut7.TabIndex = 2
        numSlotOut7.Text = "xxxxxx"
        '
        'Panel11
        '
        Panel11.Controls.Add(comboSubMapOut6)
        Panel11.Controls.Add(numSlotOut6)
        Panel11.Controls.Add(Label11)
        Panel11.Location = New System.Drawing.Point(22, 276)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(318, 42)
        Panel11.TabIndex = 10
        '
        'comboSubMapOut6
        '
        comboSubMapOut6.FormattingEnabled = True
        comboSubMapOut6.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut6.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut6.Name = "comboSubMapOut6"
        comboSubMapOut6.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut6.TabIndex = 36
        '
        'numSlotOut6
        '
        numSlotOut6.Items.Add("Out Slot 4")
        numSlotOut6.Items.Add("Out Slot 3")
        numSlotOut6.Items.Add("Out Slot 2")
        numSlotOut6.Items.Add("Out Slot 1")
        numSlotOut6.Items.Add("None")
        numSlotOut6.Location = New System.Drawing.Point(222, 1)
        numSlotOut6.Name = "numSlotOut6"
        numSlotOut6.Size = New System.Drawing.Size(95, 20)
        numSlotOut6.TabIndex = 2
        numSlotOut6.Text = "xxxxxx"
        '
        'Panel12
        '
        Panel12.Controls.Add(comboSubMapOut5)
        Panel12.Controls.Add(numSlotOut5)
        Panel12.Controls.Add(Label12)
        Panel12.Location = New System.Drawing.Point(22, 227)
        Panel12.Name = "Panel12"
        Panel12.Size = New System.Drawing.Size(318, 42)
        Panel12.TabIndex = 9
        '
        'comboSubMapOut5
        '
        comboSubMapOut5.FormattingEnabled = True
        comboSubMapOut5.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut5.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut5.Name = "comboSubMapOut5"
        comboSubMapOut5.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut5.TabIndex = 35
        '
        'numSlotOut5
        '
        numSlotOut5.Items.Add("Out Slot 4")
        numSlotOut5.Items.Add("Out Slot 3")
        numSlotOut5.Items.Add("Out Slot 2")
        numSlotOut5.Items.Add("Out Slot 1")
        numSlotOut5.Items.Add("None")
        numSlotOut5.Location = New System.Drawing.Point(222, 1)
        numSlotOut5.Name = "numSlotOut5"
        numSlotOut5.Size = New System.Drawing.Size(95, 20)
        numSlotOut5.TabIndex = 2
        numSlotOut5.Text = "xxxxxx"
        '
        'Panel13
        '
        Panel13.Controls.Add(comboSubMapOut4)
        Panel13.Controls.Add(numSlotOut4)
        Panel13.Controls.Add(Label13)
        Panel13.Location = New System.Drawing.Point(22, 178)
        Panel13.Name = "Panel13"
        Panel13.Size = New System.Drawing.Size(318, 42)
        Panel13.TabIndex = 8
        '
        'comboSubMapOut4
        '
        comboSubMapOut4.FormattingEnabled = True
        comboSubMapOut4.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut4.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut4.Name = "comboSubMapOut4"
        comboSubMapOut4.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut4.TabIndex = 34
        '
        'numSlotOut4
        '
        numSlotOut4.Items.Add("Out Slot 4")
        numSlotOut4.Items.Add("Out Slot 3")
        numSlotOut4.Items.Add("Out Slot 2")
        numSlotOut4.Items.Add("Out Slot 1")
        numSlotOut4.Items.Add("None")
        numSlotOut4.Location = New System.Drawing.Point(222, 1)
        numSlotOut4.Name = "numSlotOut4"
        numSlotOut4.Size = New System.Drawing.Size(95, 20)
        numSlotOut4.TabIndex = 2
        numSlotOut4.Text = "xxxxxx"
        '
        'Panel14
        '
        Panel14.Controls.Add(comboSubMapOut3)
        Panel14.Controls.Add(numSlotOut3)
        Panel14.Controls.Add(Label14)
        Panel14.Location = New System.Drawing.Point(22, 129)
        Panel14.Name = "Panel14"
        Panel14.Size = New System.Drawing.Size(318, 42)
        Panel14.TabIndex = 7
        '
        'comboSubMapOut3
        '
        comboSubMapOut3.FormattingEnabled = True
        comboSubMapOut3.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut3.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut3.Name = "comboSubMapOut3"
        comboSubMapOut3.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut3.TabIndex = 33
        '
        'numSlotOut3
        '
        numSlotOut3.Items.Add("Out Slot 4")
        numSlotOut3.Items.Add("Out Slot 3")
        numSlotOut3.Items.Add("Out Slot 2")
        numSlotOut3.Items.Add("Out Slot 1")
        numSlotOut3.Items.Add("None")
        numSlotOut3.Location = New System.Drawing.Point(222, 1)
        numSlotOut3.Name = "numSlotOut3"
        numSlotOut3.Size = New System.Drawing.Size(95, 20)
        numSlotOut3.TabIndex = 2
        numSlotOut3.Text = "xxxxxx"
        '
        'Panel15
        '
        Panel15.Controls.Add(comboSubMapOut2)
        Panel15.Controls.Add(numSlotOut2)
        Panel15.Controls.Add(Label15)
        Panel15.Location = New System.Drawing.Point(22, 80)
        Panel15.Name = "Panel15"
        Panel15.Size = New System.Drawing.Size(318, 42)
        Panel15.TabIndex = 6
        '
        'comboSubMapOut2
        '
        comboSubMapOut2.FormattingEnabled = True
        comboSubMapOut2.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut2.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut2.Name = "comboSubMapOut2"
        comboSubMapOut2.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut2.TabIndex = 32
        '
        'numSlotOut2
        '
        numSlotOut2.Items.Add("Out Slot 4")
        numSlotOut2.Items.Add("Out Slot 3")
        numSlotOut2.Items.Add("Out Slot 2")
        numSlotOut2.Items.Add("Out Slot 1")
        numSlotOut2.Items.Add("None")
        numSlotOut2.Location = New System.Drawing.Point(222, 1)
        numSlotOut2.Name = "numSlotOut2"
        numSlotOut2.Size = New System.Drawing.Size(95, 20)
        numSlotOut2.TabIndex = 2
        numSlotOut2.Text = "xxxxxx"
        '
        'Panel16
        '
        Panel16.Controls.Add(comboSubMapOut1)
        Panel16.Controls.Add(numSlotOut1)
        Panel16.Controls.Add(Label16)
        Panel16.Location = New System.Drawing.Point(22, 31)
        Panel16.Name = "Panel16"
        Panel16.Size = New System.Drawing.Size(318, 42)
        Panel16.TabIndex = 5
        '
        'comboSubMapOut1
        '
        comboSubMapOut1.FormattingEnabled = True
        comboSubMapOut1.Items.AddRange(New Object() {"<none>", "SubMap 1", "SubMap 2", "SubMap 3", "SubMap 4", "SubMap 5", "SubMap 6", "SubMap 7", "SubMap 8"})
        comboSubMapOut1.Location = New System.Drawing.Point(222, 20)
        comboSubMapOut1.Name = "comboSubMapOut1"
        comboSubMapOut1.Size = New System.Drawing.Size(95, 21)
        comboSubMapOut1.TabIndex = 31
        '
        'numSlotOut1
        '
        numSlotOut1.Items.Add("Out Slot 4")
        numSlotOut1.Items.Add("Out Slot 3")
        numSlotOut1.Items.Add("Out Slot 2")
        numSlotOut1.Items.Add("Out Slot 1")
        numSlotOut1.Items.Add("None")
        numSlotOut1.Location = New System.Drawing.Point(222, 1)
        numSlotOut1.Name = "numSlotOut1"
        numSlotOut1.Size = New System.Drawing.Size(95, 20)
        numSlotOut1.TabIndex = 2
        numSlotOut1.Text = "xxxxxx"
        '
        'GroupBoxSlots
        '
        GroupBoxSlots.Controls.Add(slotOut4_bundle)
        GroupBoxSlots.Controls.Add(Label25)
        GroupBoxSlots.Controls.Add(slotOut3_bundle)
        GroupBoxSlots.Controls.Add(Label26)
        GroupBoxSlots.Controls.Add(slotOut2_bundle)
        GroupBoxSlots.Controls.Add(Label27)
        GroupBoxSlots.Controls.Add(slotOut1_bundle)
        GroupBoxSlots.Controls.Add(Label28)
        GroupBoxSlots.Controls.Add(slotIn8_bundle)
        GroupBoxSlots.Controls.Add(Label23)
        GroupBoxSlots.Controls.Add(slotIn7_bundle)
        GroupBoxSlots.Controls.Add(Label24)
        GroupBoxSlots.Controls.Add(slotIn6_bundle)
        GroupBoxSlots.Controls.Add(Label21)
        GroupBoxSlots.Controls.Add(slotIn5_bundle)
        GroupBoxSlots.Controls.Add(Label19)
        GroupBoxSlots.Controls.Add(slotIn4_bundle)
        GroupBoxSlots.Controls.Add(Label18)
        GroupBoxSlots.Controls.Add(slotIn3_bundle)
        GroupBoxSlots.Controls.Add(Label22)
        GroupBoxSlots.Controls.Add(slotIn2_bundle)
        GroupBoxSlots.Controls.Add(Label20)
        GroupBoxSlots.Controls.Add(slotIn1_bundle)
        GroupBoxSlots.Controls.Add(Label17)
        GroupBoxSlots.Location = New System.Drawing.Point(23, 456)
        GroupBoxSlots.Name = "GroupBoxSlots"
        GroupBoxSlots.Size = New System.Drawing.Size(764, 111)
        GroupBoxSlots.TabIndex = 15
        GroupBoxSlots.TabStop = False
        GroupBoxSlots.Text = "Slot - Bundle Connection"
        '
        'slotOut4_bundle
        '
        slotOut4_bundle.Location = New System.Drawing.Point(291, 78)
        slotOut4_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotOut4_bundle.Name = "slotOut4_bundle"
        slotOut4_bundle.Size = New System.Drawing.Size(70, 20)
        slotOut4_bundle.TabIndex = 26
        slotOut4_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotOut3_bundle
        '
        slotOut3_bundle.Location = New System.Drawing.Point(205, 78)
        slotOut3_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotOut3_bundle.Name = "slotOut3_bundle"
        slotOut3_bundle.Size = New System.Drawing.Size(70, 20)
        slotOut3_bundle.TabIndex = 24
        slotOut3_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotOut2_bundle
        '
        slotOut2_bundle.Location = New System.Drawing.Point(119, 78)
        slotOut2_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotOut2_bundle.Name = "slotOut2_bundle"
        slotOut2_bundle.Size = New System.Drawing.Size(70, 20)
        slotOut2_bundle.TabIndex = 22
        slotOut2_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotOut1_bundle
        '
        slotOut1_bundle.Location = New System.Drawing.Point(33, 78)
        slotOut1_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotOut1_bundle.Name = "slotOut1_bundle"
        slotOut1_bundle.Size = New System.Drawing.Size(70, 20)
        slotOut1_bundle.TabIndex = 20
        slotOut1_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn8_bundle
        '
        slotIn8_bundle.Location = New System.Drawing.Point(635, 35)
        slotIn8_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn8_bundle.Name = "slotIn8_bundle"
        slotIn8_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn8_bundle.TabIndex = 18
        slotIn8_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn7_bundle
        '
        slotIn7_bundle.Location = New System.Drawing.Point(549, 35)
        slotIn7_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn7_bundle.Name = "slotIn7_bundle"
        slotIn7_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn7_bundle.TabIndex = 16
        slotIn7_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn6_bundle
        '
        slotIn6_bundle.Location = New System.Drawing.Point(463, 35)
        slotIn6_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn6_bundle.Name = "slotIn6_bundle"
        slotIn6_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn6_bundle.TabIndex = 14
        slotIn6_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn5_bundle
        '
        slotIn5_bundle.Location = New System.Drawing.Point(377, 35)
        slotIn5_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn5_bundle.Name = "slotIn5_bundle"
        slotIn5_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn5_bundle.TabIndex = 12
        slotIn5_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn4_bundle
        '
        slotIn4_bundle.Location = New System.Drawing.Point(291, 35)
        slotIn4_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn4_bundle.Name = "slotIn4_bundle"
        slotIn4_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn4_bundle.TabIndex = 10
        slotIn4_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn3_bundle
        '
        slotIn3_bundle.Location = New System.Drawing.Point(205, 35)
        slotIn3_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn3_bundle.Name = "slotIn3_bundle"
        slotIn3_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn3_bundle.TabIndex = 8
        slotIn3_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn2_bundle
        '
        slotIn2_bundle.Location = New System.Drawing.Point(119, 35)
        slotIn2_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn2_bundle.Name = "slotIn2_bundle"
        slotIn2_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn2_bundle.TabIndex = 5
        slotIn2_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slotIn1_bundle
        '
        slotIn1_bundle.Location = New System.Drawing.Point(33, 35)
        slotIn1_bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        slotIn1_bundle.Name = "slotIn1_bundle"
        slotIn1_bundle.Size = New System.Drawing.Size(70, 20)
        slotIn1_bundle.TabIndex = 2
        slotIn1_bundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerRefresco
        '
        TimerRefresco.Interval = 1000
        '
        'btnBack
        '
        btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnBack.ForeColor = System.Drawing.Color.Red
        btnBack.Location = New System.Drawing.Point(713, 613)
        btnBack.Name = "btnBack"
        btnBack.Size = New System.Drawing.Size(74, 27)
        btnBack.TabIndex = 29
        btnBack.Text = "BACK"
        btnBack.UseVisualStyleBackColor = True
        '
        'btnTESTconfig
        '
        btnTESTconfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        btnTESTconfig.Location = New System.Drawing.Point(27, 16)
        btnTESTconfig.Name = "btnTESTconfig"
        btnTESTconfig.Size = New System.Drawing.Size(166, 21)
        btnTESTconfig.TabIndex = 30
        btnTESTconfig.Text = "Load TEST configuration"
        btnTESTconfig.UseVisualStyleBackColor = True
        '
        'btnFACTORYconfig
        '
        btnFACTORYconfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        btnFACTORYconfig.Location = New System.Drawing.Point(27, 37)
        btnFACTORYconfig.Name = "btnFACTORYconfig"
        btnFACTORYconfig.Size = New System.Drawing.Size(166, 21)
        btnFACTORYconfig.TabIndex = 30
        btnFACTORYconfig.Text = "Load FACTORY configuration"
        btnFACTORYconfig.UseVisualStyleBackColor = True
        '
        'btnRouteAllCobranets
        '
        btnRouteAllCobranets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        btnRouteAllCobranets.Location = New System.Drawing.Point(244, 16)
        btnRouteAllCobranets.Name = "btnRouteAllCobranets"
        btnRouteAllCobranets.Size = New System.Drawing.Size(166, 21)
        btnRouteAllCobranets.TabIndex = 82
        btnRouteAllCobranets.Text = "Route All Cobranets"
        btnRouteAllCobranets.UseVisualStyleBackColor = True
        '
        'btnClearCobranetRouting
        '
        btnClearCobranetRouting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        btnClearCobranetRouting.Location = New System.Drawing.Point(244, 37)
        btnClearCobranetRouting.Name = "btnClearCobranetRouting"
        btnClearCobranetRouting.Size = New System.Drawing.Size(166, 21)
        btnClearCobranetRouting.TabIndex = 81
        btnClearCobranetRouting.Text = "Clear Cobranet Routing"
        btnClearCobranetRouting.UseVisualStyleBackColor = True
        '
        'GroupBoxTools
        '
        GroupBoxTools.Controls.Add(btnRouteAllCobranets)
        GroupBoxTools.Controls.Add(btnFACTORYconfig)
        GroupBoxTools.Controls.Add(btnClearCobranetRouting)
        GroupBoxTools.Controls.Add(btnTESTconfig)
        GroupBoxTools.Location = New System.Drawing.Point(23, 577)
        GroupBoxTools.Name = "GroupBoxTools"
        GroupBoxTools.Size = New System.Drawing.Size(427, 63)
        GroupBoxTools.TabIndex = 83
        GroupBoxTools.TabStop = False
        GroupBoxTools.Text = "Test Tools"
        GroupBoxTools.Visible = False
        '
        'formCobranetConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(813, 670)
        Me.Controls.Add(GroupBoxTools)
        Me.Controls.Add(btnBack)
        Me.Controls.Add(GroupBoxSlots)
        Me.Controls.Add(GroupBoxOutputs)
        Me.Controls.Add(GroupBoxInputs)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCobranetConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cobranet Channels Configuration"
        GroupBoxInputs.ResumeLayout(False)
        Panel8.ResumeLayout(False)
        Panel7.ResumeLayout(False)
        Panel6.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel5.ResumeLayout(False)
        GroupBoxOutputs.ResumeLayout(False)
        Panel9.ResumeLayout(False)
        Panel10.ResumeLayout(False)
        Panel11.ResumeLayout(False)
        Panel12.ResumeLayout(False)
        Panel13.ResumeLayout(False)
        Panel14.ResumeLayout(False)
        Panel15.ResumeLayout(False)
        Panel16.ResumeLayout(False)
        GroupBoxSlots.ResumeLayout(False)
        GroupBoxSlots.PerformLayout()
        CType(slotOut4_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotOut3_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotOut2_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotOut1_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn8_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn7_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn6_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn5_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn4_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn3_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn2_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slotIn1_bundle, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBoxTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxInputs As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn8 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents numSlotIn1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GroupBoxOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut8 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents numSlotOut1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GroupBoxSlots As System.Windows.Forms.GroupBox
    Friend WithEvents slotOut4_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotOut3_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotOut2_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotOut1_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn8_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn7_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn6_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn5_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn4_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn3_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn2_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents slotIn1_bundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimerRefresco As System.Windows.Forms.Timer
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents comboSubMapIn1 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn8 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn7 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn6 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn5 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn4 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn3 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapIn2 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut8 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut7 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut6 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut5 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut4 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut3 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut2 As System.Windows.Forms.ComboBox
    Friend WithEvents comboSubMapOut1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnTESTconfig As System.Windows.Forms.Button
    Friend WithEvents btnFACTORYconfig As System.Windows.Forms.Button
    Friend WithEvents btnRouteAllCobranets As System.Windows.Forms.Button
    Friend WithEvents btnClearCobranetRouting As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTools As System.Windows.Forms.GroupBox
End Class
