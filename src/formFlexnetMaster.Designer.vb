<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formFlexnetMaster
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dgFlexDevices = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Duration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SO_Ver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AP_Ver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnDiscover = New System.Windows.Forms.Button()
        Me.btnUnlink = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnViewDevConfig = New System.Windows.Forms.Button()
        Me.GroupBoxExtraInfo = New System.Windows.Forms.GroupBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxIpRank = New System.Windows.Forms.CheckBox()
        Me.PanelIpRank = New System.Windows.Forms.Panel()
        Me.textIPTo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textIPFrom = New System.Windows.Forms.TextBox()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnUnlinkAll = New System.Windows.Forms.Button()
        Me.btnImportConfig = New System.Windows.Forms.Button()
        Me.btnExportConfig = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.comboECIEntry = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.numTestSlavesCount = New System.Windows.Forms.NumericUpDown()
        Me.btnCreateFlexnet = New System.Windows.Forms.Button()
        Me.GroupPingMonitor = New System.Windows.Forms.GroupBox()
        Me.btnResetStats = New System.Windows.Forms.Button()
        Me.dgFlexLinkMonitor = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimerPingMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.CheckLinkMonitor = New System.Windows.Forms.CheckBox()
        CType(Me.dgFlexDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelIpRank.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numTestSlavesCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPingMonitor.SuspendLayout()
        CType(Me.dgFlexLinkMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'dgFlexDevices
        '
        Me.dgFlexDevices.AllowUserToAddRows = False
        Me.dgFlexDevices.AllowUserToDeleteRows = False
        Me.dgFlexDevices.AllowUserToResizeRows = False
        Me.dgFlexDevices.BackgroundColor = System.Drawing.Color.Silver
        Me.dgFlexDevices.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgFlexDevices.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgFlexDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgFlexDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column12, Me.Duration, Me.SO_Ver, Me.AP_Ver, Me.Column13, Me.Column14, Me.Column2})
        Me.dgFlexDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgFlexDevices.Location = New System.Drawing.Point(3, 16)
        Me.dgFlexDevices.Name = "dgFlexDevices"
        Me.dgFlexDevices.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFlexDevices.RowHeadersVisible = False
        Me.dgFlexDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFlexDevices.Size = New System.Drawing.Size(704, 306)
        Me.dgFlexDevices.TabIndex = 32
        '
        'Column7
        '
        Me.Column7.HeaderText = "Id"
        Me.Column7.MaxInputLength = 10
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 30
        '
        'Column12
        '
        Me.Column12.HeaderText = "Model"
        Me.Column12.MaxInputLength = 20
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 80
        '
        'Duration
        '
        Me.Duration.HeaderText = "Serial"
        Me.Duration.MaxInputLength = 20
        Me.Duration.Name = "Duration"
        Me.Duration.ReadOnly = True
        Me.Duration.Width = 80
        '
        'SO_Ver
        '
        Me.SO_Ver.HeaderText = "SO_Ver"
        Me.SO_Ver.MaxInputLength = 20
        Me.SO_Ver.Name = "SO_Ver"
        Me.SO_Ver.ReadOnly = True
        Me.SO_Ver.Width = 80
        '
        'AP_Ver
        '
        Me.AP_Ver.HeaderText = "AP_Ver"
        Me.AP_Ver.MaxInputLength = 20
        Me.AP_Ver.Name = "AP_Ver"
        Me.AP_Ver.ReadOnly = True
        Me.AP_Ver.Width = 80
        '
        'Column13
        '
        Me.Column13.HeaderText = "IP"
        Me.Column13.MaxInputLength = 32
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 90
        '
        'Column14
        '
        Me.Column14.HeaderText = "MAC"
        Me.Column14.MaxInputLength = 64
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 110
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Outputs"
        Me.Column2.MaxInputLength = 10
        Me.Column2.MinimumWidth = 75
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1050)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(977, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(962, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(870, 670)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 29
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnDiscover
        '
        Me.btnDiscover.Location = New System.Drawing.Point(158, 33)
        Me.btnDiscover.Name = "btnDiscover"
        Me.btnDiscover.Size = New System.Drawing.Size(58, 45)
        Me.btnDiscover.TabIndex = 2
        Me.btnDiscover.Text = "Launch Discover"
        Me.btnDiscover.UseVisualStyleBackColor = True
        '
        'btnUnlink
        '
        Me.btnUnlink.Location = New System.Drawing.Point(54, 106)
        Me.btnUnlink.Name = "btnUnlink"
        Me.btnUnlink.Size = New System.Drawing.Size(125, 22)
        Me.btnUnlink.TabIndex = 3
        Me.btnUnlink.Text = "Unlink Selected"
        Me.btnUnlink.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgFlexDevices)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 325)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Linked Devices"
        '
        'btnViewDevConfig
        '
        Me.btnViewDevConfig.Location = New System.Drawing.Point(54, 148)
        Me.btnViewDevConfig.Name = "btnViewDevConfig"
        Me.btnViewDevConfig.Size = New System.Drawing.Size(125, 22)
        Me.btnViewDevConfig.TabIndex = 4
        Me.btnViewDevConfig.Text = "View Device Detaill"
        Me.btnViewDevConfig.UseVisualStyleBackColor = True
        '
        'GroupBoxExtraInfo
        '
        Me.GroupBoxExtraInfo.Location = New System.Drawing.Point(10, 337)
        Me.GroupBoxExtraInfo.Name = "GroupBoxExtraInfo"
        Me.GroupBoxExtraInfo.Size = New System.Drawing.Size(938, 274)
        Me.GroupBoxExtraInfo.TabIndex = 1
        Me.GroupBoxExtraInfo.TabStop = False
        Me.GroupBoxExtraInfo.Text = "Detailed Device Info"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxIpRank)
        Me.GroupBox2.Controls.Add(Me.PanelIpRank)
        Me.GroupBox2.Controls.Add(Me.btnAddNew)
        Me.GroupBox2.Controls.Add(Me.btnUnlinkAll)
        Me.GroupBox2.Controls.Add(Me.btnUnlink)
        Me.GroupBox2.Controls.Add(Me.btnDiscover)
        Me.GroupBox2.Controls.Add(Me.btnViewDevConfig)
        Me.GroupBox2.Location = New System.Drawing.Point(726, 76)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 176)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actions"
        '
        'CheckBoxIpRank
        '
        Me.CheckBoxIpRank.AutoSize = True
        Me.CheckBoxIpRank.Location = New System.Drawing.Point(49, 13)
        Me.CheckBoxIpRank.Name = "CheckBoxIpRank"
        Me.CheckBoxIpRank.Size = New System.Drawing.Size(116, 17)
        Me.CheckBoxIpRank.TabIndex = 0
        Me.CheckBoxIpRank.Text = "Restricted IP Rank"
        Me.CheckBoxIpRank.UseVisualStyleBackColor = True
        '
        'PanelIpRank
        '
        Me.PanelIpRank.Controls.Add(Me.textIPTo)
        Me.PanelIpRank.Controls.Add(Me.Label3)
        Me.PanelIpRank.Controls.Add(Me.Label2)
        Me.PanelIpRank.Controls.Add(Me.textIPFrom)
        Me.PanelIpRank.Enabled = False
        Me.PanelIpRank.Location = New System.Drawing.Point(16, 29)
        Me.PanelIpRank.Name = "PanelIpRank"
        Me.PanelIpRank.Size = New System.Drawing.Size(136, 51)
        Me.PanelIpRank.TabIndex = 1
        '
        'textIPTo
        '
        Me.textIPTo.Location = New System.Drawing.Point(46, 28)
        Me.textIPTo.Name = "textIPTo"
        Me.textIPTo.Size = New System.Drawing.Size(87, 20)
        Me.textIPTo.TabIndex = 1
        Me.textIPTo.Text = "192.168.0.255"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "IP To"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "IP From"
        '
        'textIPFrom
        '
        Me.textIPFrom.Location = New System.Drawing.Point(46, 4)
        Me.textIPFrom.Name = "textIPFrom"
        Me.textIPFrom.Size = New System.Drawing.Size(87, 20)
        Me.textIPFrom.TabIndex = 0
        Me.textIPFrom.Text = "192.168.0.1"
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(54, 84)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(125, 22)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "Add New Device"
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'btnUnlinkAll
        '
        Me.btnUnlinkAll.Location = New System.Drawing.Point(54, 127)
        Me.btnUnlinkAll.Name = "btnUnlinkAll"
        Me.btnUnlinkAll.Size = New System.Drawing.Size(125, 22)
        Me.btnUnlinkAll.TabIndex = 3
        Me.btnUnlinkAll.Text = "Unlink All"
        Me.btnUnlinkAll.UseVisualStyleBackColor = True
        '
        'btnImportConfig
        '
        Me.btnImportConfig.Location = New System.Drawing.Point(112, 19)
        Me.btnImportConfig.Name = "btnImportConfig"
        Me.btnImportConfig.Size = New System.Drawing.Size(88, 23)
        Me.btnImportConfig.TabIndex = 1
        Me.btnImportConfig.Text = "Import Config"
        Me.btnImportConfig.UseVisualStyleBackColor = True
        '
        'btnExportConfig
        '
        Me.btnExportConfig.Location = New System.Drawing.Point(23, 19)
        Me.btnExportConfig.Name = "btnExportConfig"
        Me.btnExportConfig.Size = New System.Drawing.Size(88, 23)
        Me.btnExportConfig.TabIndex = 0
        Me.btnExportConfig.Text = "Export Config"
        Me.btnExportConfig.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.comboECIEntry)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(726, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(222, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General ECI Entry Point"
        '
        'comboECIEntry
        '
        Me.comboECIEntry.FormattingEnabled = True
        Me.comboECIEntry.Location = New System.Drawing.Point(33, 33)
        Me.comboECIEntry.Name = "comboECIEntry"
        Me.comboECIEntry.Size = New System.Drawing.Size(158, 21)
        Me.comboECIEntry.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select device connected to ECI"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.numTestSlavesCount)
        Me.GroupBox4.Controls.Add(Me.btnCreateFlexnet)
        Me.GroupBox4.Controls.Add(Me.btnImportConfig)
        Me.GroupBox4.Controls.Add(Me.btnExportConfig)
        Me.GroupBox4.Location = New System.Drawing.Point(727, 258)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(221, 73)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Configuration Import/Export"
        '
        'numTestSlavesCount
        '
        Me.numTestSlavesCount.Location = New System.Drawing.Point(42, 44)
        Me.numTestSlavesCount.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numTestSlavesCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTestSlavesCount.Name = "numTestSlavesCount"
        Me.numTestSlavesCount.Size = New System.Drawing.Size(64, 20)
        Me.numTestSlavesCount.TabIndex = 2
        Me.numTestSlavesCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTestSlavesCount.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnCreateFlexnet
        '
        Me.btnCreateFlexnet.Location = New System.Drawing.Point(112, 41)
        Me.btnCreateFlexnet.Name = "btnCreateFlexnet"
        Me.btnCreateFlexnet.Size = New System.Drawing.Size(88, 23)
        Me.btnCreateFlexnet.TabIndex = 3
        Me.btnCreateFlexnet.Text = "Create test net"
        Me.btnCreateFlexnet.UseVisualStyleBackColor = True
        '
        'GroupPingMonitor
        '
        Me.GroupPingMonitor.Controls.Add(Me.btnResetStats)
        Me.GroupPingMonitor.Controls.Add(Me.dgFlexLinkMonitor)
        Me.GroupPingMonitor.Location = New System.Drawing.Point(10, 695)
        Me.GroupPingMonitor.Name = "GroupPingMonitor"
        Me.GroupPingMonitor.Size = New System.Drawing.Size(938, 330)
        Me.GroupPingMonitor.TabIndex = 41
        Me.GroupPingMonitor.TabStop = False
        Me.GroupPingMonitor.Text = "Flexnet Link Monitor"
        Me.GroupPingMonitor.Visible = False
        '
        'btnResetStats
        '
        Me.btnResetStats.Location = New System.Drawing.Point(27, 33)
        Me.btnResetStats.Name = "btnResetStats"
        Me.btnResetStats.Size = New System.Drawing.Size(49, 36)
        Me.btnResetStats.TabIndex = 35
        Me.btnResetStats.Text = "Reset Stats"
        Me.btnResetStats.UseVisualStyleBackColor = True
        '
        'dgFlexLinkMonitor
        '
        Me.dgFlexLinkMonitor.AllowUserToAddRows = False
        Me.dgFlexLinkMonitor.AllowUserToDeleteRows = False
        Me.dgFlexLinkMonitor.AllowUserToResizeColumns = False
        Me.dgFlexLinkMonitor.AllowUserToResizeRows = False
        Me.dgFlexLinkMonitor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgFlexLinkMonitor.BackgroundColor = System.Drawing.Color.Silver
        Me.dgFlexLinkMonitor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgFlexLinkMonitor.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgFlexLinkMonitor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgFlexLinkMonitor.ColumnHeadersVisible = False
        Me.dgFlexLinkMonitor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.dgFlexLinkMonitor.Location = New System.Drawing.Point(88, 18)
        Me.dgFlexLinkMonitor.MultiSelect = False
        Me.dgFlexLinkMonitor.Name = "dgFlexLinkMonitor"
        Me.dgFlexLinkMonitor.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFlexLinkMonitor.RowHeadersVisible = False
        Me.dgFlexLinkMonitor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgFlexLinkMonitor.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgFlexLinkMonitor.Size = New System.Drawing.Size(819, 306)
        Me.dgFlexLinkMonitor.TabIndex = 34
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Column1"
        Me.Column1.MaxInputLength = 32
        Me.Column1.MinimumWidth = 20
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 20
        '
        'TimerPingMonitor
        '
        Me.TimerPingMonitor.Interval = 250
        '
        'CheckLinkMonitor
        '
        Me.CheckLinkMonitor.AutoSize = True
        Me.CheckLinkMonitor.Location = New System.Drawing.Point(10, 678)
        Me.CheckLinkMonitor.Name = "CheckLinkMonitor"
        Me.CheckLinkMonitor.Size = New System.Drawing.Size(84, 17)
        Me.CheckLinkMonitor.TabIndex = 42
        Me.CheckLinkMonitor.Text = "Link Monitor"
        Me.CheckLinkMonitor.UseVisualStyleBackColor = True
        '
        'formFlexnetMaster
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(977, 1072)
        Me.Controls.Add(Me.CheckLinkMonitor)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.GroupPingMonitor)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxExtraInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formFlexnetMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Flexnet Devices"
        CType(Me.dgFlexDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelIpRank.ResumeLayout(False)
        Me.PanelIpRank.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.numTestSlavesCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPingMonitor.ResumeLayout(False)
        CType(Me.dgFlexLinkMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dgFlexDevices As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnDiscover As System.Windows.Forms.Button
    Friend WithEvents btnUnlink As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Duration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SO_Ver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AP_Ver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnViewDevConfig As System.Windows.Forms.Button
    Friend WithEvents GroupBoxExtraInfo As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents comboECIEntry As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImportConfig As System.Windows.Forms.Button
    Friend WithEvents btnExportConfig As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents numTestSlavesCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCreateFlexnet As System.Windows.Forms.Button
    Friend WithEvents GroupPingMonitor As System.Windows.Forms.GroupBox
    Friend WithEvents dgFlexLinkMonitor As System.Windows.Forms.DataGridView
    Friend WithEvents TimerPingMonitor As System.Windows.Forms.Timer
    Friend WithEvents CheckLinkMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents btnResetStats As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBoxIpRank As System.Windows.Forms.CheckBox
    Friend WithEvents PanelIpRank As System.Windows.Forms.Panel
    Friend WithEvents textIPTo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents textIPFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnUnlinkAll As System.Windows.Forms.Button
End Class
