<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formETXCommTool
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TimerRegistersRead = New System.Windows.Forms.Timer(Me.components)
        Me.btnBack = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.btnRemoveVLAN = New System.Windows.Forms.Button()
        Me.btnAddVLAN = New System.Windows.Forms.Button()
        Me.dgVLANTable = New System.Windows.Forms.DataGridView()
        Me.colIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVLAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPortA = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPortB = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPortX = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPortMCU = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPortDSP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPorts = New System.Windows.Forms.TableLayoutPanel()
        Me.groupChanges = New System.Windows.Forms.GroupBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labelSW2 = New System.Windows.Forms.Label()
        Me.labelSW1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.dgRegistersTable = New System.Windows.Forms.DataGridView()
        Me.colAddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddrHex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNewVal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimerRefresco = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GroupBox16.SuspendLayout()
        CType(Me.dgVLANTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.groupChanges.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.dgRegistersTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerRegistersRead
        '
        Me.TimerRegistersRead.Enabled = True
        Me.TimerRegistersRead.Interval = 1000
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(967, 678)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 29
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnRemoveVLAN)
        Me.GroupBox16.Controls.Add(Me.btnAddVLAN)
        Me.GroupBox16.Controls.Add(Me.dgVLANTable)
        Me.GroupBox16.Location = New System.Drawing.Point(558, 12)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.GroupBox16.Size = New System.Drawing.Size(483, 436)
        Me.GroupBox16.TabIndex = 35
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "VLAN Table"
        '
        'btnRemoveVLAN
        '
        Me.btnRemoveVLAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveVLAN.ForeColor = System.Drawing.Color.Red
        Me.btnRemoveVLAN.Location = New System.Drawing.Point(448, 411)
        Me.btnRemoveVLAN.Name = "btnRemoveVLAN"
        Me.btnRemoveVLAN.Size = New System.Drawing.Size(27, 21)
        Me.btnRemoveVLAN.TabIndex = 40
        Me.btnRemoveVLAN.Text = "-"
        Me.btnRemoveVLAN.UseVisualStyleBackColor = True
        '
        'btnAddVLAN
        '
        Me.btnAddVLAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddVLAN.ForeColor = System.Drawing.Color.Green
        Me.btnAddVLAN.Location = New System.Drawing.Point(419, 411)
        Me.btnAddVLAN.Name = "btnAddVLAN"
        Me.btnAddVLAN.Size = New System.Drawing.Size(27, 21)
        Me.btnAddVLAN.TabIndex = 40
        Me.btnAddVLAN.Text = "+"
        Me.btnAddVLAN.UseVisualStyleBackColor = True
        '
        'dgVLANTable
        '
        Me.dgVLANTable.AllowUserToAddRows = False
        Me.dgVLANTable.AllowUserToDeleteRows = False
        Me.dgVLANTable.AllowUserToResizeRows = False
        Me.dgVLANTable.BackgroundColor = System.Drawing.Color.Silver
        Me.dgVLANTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVLANTable.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgVLANTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgVLANTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIndex, Me.colVLAN, Me.colPortA, Me.colPortB, Me.colPortX, Me.colPortMCU, Me.colPortDSP})
        Me.dgVLANTable.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgVLANTable.Location = New System.Drawing.Point(3, 23)
        Me.dgVLANTable.MultiSelect = False
        Me.dgVLANTable.Name = "dgVLANTable"
        Me.dgVLANTable.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgVLANTable.RowHeadersVisible = False
        Me.dgVLANTable.Size = New System.Drawing.Size(477, 381)
        Me.dgVLANTable.TabIndex = 33
        '
        'colIndex
        '
        Me.colIndex.HeaderText = "Table Index"
        Me.colIndex.MaxInputLength = 10
        Me.colIndex.Name = "colIndex"
        Me.colIndex.ReadOnly = True
        Me.colIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIndex.Width = 70
        '
        'colVLAN
        '
        Me.colVLAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVLAN.DefaultCellStyle = DataGridViewCellStyle1
        Me.colVLAN.HeaderText = "VLAN ID"
        Me.colVLAN.MaxInputLength = 10
        Me.colVLAN.Name = "colVLAN"
        Me.colVLAN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPortA
        '
        Me.colPortA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colPortA.HeaderText = "Port A"
        Me.colPortA.Name = "colPortA"
        Me.colPortA.Width = 50
        '
        'colPortB
        '
        Me.colPortB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colPortB.HeaderText = "Port B"
        Me.colPortB.Name = "colPortB"
        Me.colPortB.Width = 50
        '
        'colPortX
        '
        Me.colPortX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colPortX.HeaderText = "Port X"
        Me.colPortX.Name = "colPortX"
        Me.colPortX.Width = 50
        '
        'colPortMCU
        '
        Me.colPortMCU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colPortMCU.HeaderText = "Port MCU"
        Me.colPortMCU.Name = "colPortMCU"
        Me.colPortMCU.Width = 60
        '
        'colPortDSP
        '
        Me.colPortDSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colPortDSP.HeaderText = "Port DSP"
        Me.colPortDSP.Name = "colPortDSP"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(120, 26)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1071, 782)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 36
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.TableLayoutPorts)
        Me.TabPage1.Controls.Add(Me.groupChanges)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.TabPage1.Controls.Add(Me.btnBack)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1063, 748)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Quick Config"
        '
        'TableLayoutPorts
        '
        Me.TableLayoutPorts.AutoSize = True
        Me.TableLayoutPorts.ColumnCount = 1
        Me.TableLayoutPorts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPorts.Location = New System.Drawing.Point(8, 12)
        Me.TableLayoutPorts.Name = "TableLayoutPorts"
        Me.TableLayoutPorts.RowCount = 5
        Me.TableLayoutPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPorts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPorts.Size = New System.Drawing.Size(530, 726)
        Me.TableLayoutPorts.TabIndex = 39
        '
        'groupChanges
        '
        Me.groupChanges.Controls.Add(Me.btnApply)
        Me.groupChanges.Controls.Add(Me.btnUndo)
        Me.groupChanges.Enabled = False
        Me.groupChanges.Location = New System.Drawing.Point(558, 463)
        Me.groupChanges.Name = "groupChanges"
        Me.groupChanges.Size = New System.Drawing.Size(209, 56)
        Me.groupChanges.TabIndex = 38
        Me.groupChanges.TabStop = False
        Me.groupChanges.Text = "Changes"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(21, 23)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(80, 23)
        Me.btnApply.TabIndex = 37
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(107, 23)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(80, 23)
        Me.btnUndo.TabIndex = 37
        Me.btnUndo.Text = "Undo"
        Me.btnUndo.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox18.Location = New System.Drawing.Point(929, 463)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(112, 55)
        Me.GroupBox18.TabIndex = 36
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "DIP Switch Value"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.labelSW2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.labelSW1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(17, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(74, 36)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Sw1"
        '
        'labelSW2
        '
        Me.labelSW2.AutoSize = True
        Me.labelSW2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelSW2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSW2.Location = New System.Drawing.Point(40, 18)
        Me.labelSW2.Name = "labelSW2"
        Me.labelSW2.Size = New System.Drawing.Size(30, 17)
        Me.labelSW2.TabIndex = 1
        Me.labelSW2.Text = "0"
        Me.labelSW2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelSW1
        '
        Me.labelSW1.AutoSize = True
        Me.labelSW1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelSW1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSW1.Location = New System.Drawing.Point(4, 18)
        Me.labelSW1.Name = "labelSW1"
        Me.labelSW1.Size = New System.Drawing.Size(29, 17)
        Me.labelSW1.TabIndex = 1
        Me.labelSW1.Text = "0"
        Me.labelSW1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Sw2"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox17)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1063, 748)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Register Access"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(79, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(890, 52)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reminder: switch to ETX ports assignation"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(684, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "PORT 5 == ETX PORT MCU"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(532, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "PORT 4 == ETX PORT X"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(365, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "PORT 3 == ETX PORT DSP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(213, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PORT 2 == ETX PORT A"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(61, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PORT 1 == ETX PORT B"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.dgRegistersTable)
        Me.GroupBox17.Location = New System.Drawing.Point(79, 89)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.GroupBox17.Size = New System.Drawing.Size(893, 605)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Registers Table"
        '
        'dgRegistersTable
        '
        Me.dgRegistersTable.AllowUserToAddRows = False
        Me.dgRegistersTable.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Linen
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.dgRegistersTable.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgRegistersTable.BackgroundColor = System.Drawing.Color.Silver
        Me.dgRegistersTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgRegistersTable.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRegistersTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgRegistersTable.ColumnHeadersHeight = 20
        Me.dgRegistersTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgRegistersTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAddr, Me.colAddrHex, Me.colValue, Me.colNewVal, Me.colDesc})
        Me.dgRegistersTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRegistersTable.EnableHeadersVisualStyles = False
        Me.dgRegistersTable.Location = New System.Drawing.Point(3, 23)
        Me.dgRegistersTable.MultiSelect = False
        Me.dgRegistersTable.Name = "dgRegistersTable"
        Me.dgRegistersTable.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRegistersTable.RowHeadersVisible = False
        Me.dgRegistersTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.dgRegistersTable.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgRegistersTable.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgRegistersTable.RowTemplate.Height = 20
        Me.dgRegistersTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgRegistersTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgRegistersTable.Size = New System.Drawing.Size(887, 579)
        Me.dgRegistersTable.TabIndex = 0
        '
        'colAddr
        '
        Me.colAddr.HeaderText = "Addr"
        Me.colAddr.MaxInputLength = 32
        Me.colAddr.Name = "colAddr"
        Me.colAddr.ReadOnly = True
        Me.colAddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAddr.Width = 90
        '
        'colAddrHex
        '
        Me.colAddrHex.HeaderText = "Addr (Hex)"
        Me.colAddrHex.MaxInputLength = 32
        Me.colAddrHex.Name = "colAddrHex"
        Me.colAddrHex.ReadOnly = True
        Me.colAddrHex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAddrHex.Width = 90
        '
        'colValue
        '
        Me.colValue.HeaderText = "Current Value (Hex)"
        Me.colValue.MaxInputLength = 32
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValue.Width = 110
        '
        'colNewVal
        '
        Me.colNewVal.HeaderText = "Write Value (Hex)"
        Me.colNewVal.MaxInputLength = 10
        Me.colNewVal.Name = "colNewVal"
        Me.colNewVal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNewVal.Width = 110
        '
        'colDesc
        '
        Me.colDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colDesc.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.MaxInputLength = 500
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TimerRefresco
        '
        Me.TimerRefresco.Enabled = True
        Me.TimerRefresco.Interval = 250
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'formETXCommTool
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1071, 782)
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formETXCommTool"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ETX Comm Tool"
        Me.GroupBox16.ResumeLayout(False)
        CType(Me.dgVLANTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.groupChanges.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.dgRegistersTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerRegistersRead As System.Windows.Forms.Timer
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents dgVLANTable As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgRegistersTable As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents TimerRefresco As System.Windows.Forms.Timer
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labelSW2 As System.Windows.Forms.Label
    Friend WithEvents labelSW1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents groupChanges As System.Windows.Forms.GroupBox
    Friend WithEvents colIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVLAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPortA As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPortB As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPortX As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPortMCU As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPortDSP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TableLayoutPorts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddVLAN As System.Windows.Forms.Button
    Friend WithEvents btnRemoveVLAN As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents colAddr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddrHex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNewVal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
