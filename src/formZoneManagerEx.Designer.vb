<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formZoneManagerEx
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainerTop = New System.Windows.Forms.SplitContainer()
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageSysView = New System.Windows.Forms.TabPage()
        Me.SplitContainerSystem = New System.Windows.Forms.SplitContainer()
        Me.numPrioInVolume = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelSourceInfo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelZoneInfo = New System.Windows.Forms.Label()
        Me.dgOutputConfig = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn13 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgZoneInfo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgSourceInfo = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageOutputs = New System.Windows.Forms.TabPage()
        Me.SplitContainerOutputsDetail = New System.Windows.Forms.SplitContainer()
        Me.dgPrioConfig = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn15 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn16 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgBackupConfig = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn14 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgOutputErrors = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelStatusFlags = New System.Windows.Forms.Label()
        Me.dgOutputStatus = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainerTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerTop.Panel1.SuspendLayout()
        Me.SplitContainerTop.Panel2.SuspendLayout()
        Me.SplitContainerTop.SuspendLayout()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageSysView.SuspendLayout()
        CType(Me.SplitContainerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSystem.Panel1.SuspendLayout()
        Me.SplitContainerSystem.Panel2.SuspendLayout()
        Me.SplitContainerSystem.SuspendLayout()
        CType(Me.numPrioInVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOutputConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgZoneInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSourceInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageOutputs.SuspendLayout()
        CType(Me.SplitContainerOutputsDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerOutputsDetail.Panel2.SuspendLayout()
        Me.SplitContainerOutputsDetail.SuspendLayout()
        CType(Me.dgPrioConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgBackupConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOutputErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOutputStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(951, 17)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 30
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 425)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1047, 22)
        Me.StatusStrip1.TabIndex = 32
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripStatusLabel1.Text = "..."
        '
        'SplitContainerTop
        '
        Me.SplitContainerTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerTop.IsSplitterFixed = True
        Me.SplitContainerTop.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerTop.Name = "SplitContainerTop"
        Me.SplitContainerTop.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerTop.Panel1
        '
        Me.SplitContainerTop.Panel1.Controls.Add(Me.TabControlMain)
        '
        'SplitContainerTop.Panel2
        '
        Me.SplitContainerTop.Panel2.Controls.Add(Me.btnBack)
        Me.SplitContainerTop.Size = New System.Drawing.Size(1047, 425)
        Me.SplitContainerTop.SplitterDistance = 365
        Me.SplitContainerTop.TabIndex = 33
        '
        'TabControlMain
        '
        Me.TabControlMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlMain.Controls.Add(Me.TabPageSysView)
        Me.TabControlMain.Controls.Add(Me.TabPageOutputs)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlMain.ItemSize = New System.Drawing.Size(150, 27)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlMain.Multiline = True
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(1047, 365)
        Me.TabControlMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlMain.TabIndex = 31
        '
        'TabPageSysView
        '
        Me.TabPageSysView.BackColor = System.Drawing.Color.Silver
        Me.TabPageSysView.Controls.Add(Me.SplitContainerSystem)
        Me.TabPageSysView.Location = New System.Drawing.Point(4, 31)
        Me.TabPageSysView.Name = "TabPageSysView"
        Me.TabPageSysView.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSysView.Size = New System.Drawing.Size(1039, 330)
        Me.TabPageSysView.TabIndex = 0
        Me.TabPageSysView.Text = "System View"
        '
        'SplitContainerSystem
        '
        Me.SplitContainerSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSystem.IsSplitterFixed = True
        Me.SplitContainerSystem.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerSystem.Name = "SplitContainerSystem"
        Me.SplitContainerSystem.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSystem.Panel1
        '
        Me.SplitContainerSystem.Panel1.Controls.Add(Me.numPrioInVolume)
        Me.SplitContainerSystem.Panel1.Controls.Add(Me.Label4)
        '
        'SplitContainerSystem.Panel2
        '
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.LabelSourceInfo)
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.LabelZoneInfo)
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.dgOutputConfig)
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.dgZoneInfo)
        Me.SplitContainerSystem.Panel2.Controls.Add(Me.dgSourceInfo)
        Me.SplitContainerSystem.Size = New System.Drawing.Size(1033, 324)
        Me.SplitContainerSystem.SplitterDistance = 55
        Me.SplitContainerSystem.TabIndex = 0
        '
        'numPrioInVolume
        '
        Me.numPrioInVolume.Location = New System.Drawing.Point(152, 21)
        Me.numPrioInVolume.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.numPrioInVolume.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numPrioInVolume.Name = "numPrioInVolume"
        Me.numPrioInVolume.Size = New System.Drawing.Size(66, 21)
        Me.numPrioInVolume.TabIndex = 1
        Me.numPrioInVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Prio Input Volume [dB]"
        '
        'LabelSourceInfo
        '
        Me.LabelSourceInfo.AutoSize = True
        Me.LabelSourceInfo.Location = New System.Drawing.Point(620, 14)
        Me.LabelSourceInfo.Name = "LabelSourceInfo"
        Me.LabelSourceInfo.Size = New System.Drawing.Size(69, 15)
        Me.LabelSourceInfo.TabIndex = 34
        Me.LabelSourceInfo.Text = "Source Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(54, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 15)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Output Config"
        '
        'LabelZoneInfo
        '
        Me.LabelZoneInfo.AutoSize = True
        Me.LabelZoneInfo.Location = New System.Drawing.Point(434, 14)
        Me.LabelZoneInfo.Name = "LabelZoneInfo"
        Me.LabelZoneInfo.Size = New System.Drawing.Size(58, 15)
        Me.LabelZoneInfo.TabIndex = 34
        Me.LabelZoneInfo.Text = "Zone Info"
        '
        'dgOutputConfig
        '
        Me.dgOutputConfig.AllowUserToAddRows = False
        Me.dgOutputConfig.AllowUserToDeleteRows = False
        Me.dgOutputConfig.AllowUserToResizeRows = False
        Me.dgOutputConfig.BackgroundColor = System.Drawing.Color.Silver
        Me.dgOutputConfig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOutputConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOutputConfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.Column2, Me.DataGridViewTextBoxColumn15, Me.DataGridViewCheckBoxColumn12, Me.DataGridViewCheckBoxColumn13, Me.Column1})
        Me.dgOutputConfig.Location = New System.Drawing.Point(48, 32)
        Me.dgOutputConfig.MultiSelect = False
        Me.dgOutputConfig.Name = "dgOutputConfig"
        Me.dgOutputConfig.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOutputConfig.RowHeadersVisible = False
        Me.dgOutputConfig.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgOutputConfig.Size = New System.Drawing.Size(382, 215)
        Me.dgOutputConfig.TabIndex = 33
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Local ID"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Output ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn15.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'DataGridViewCheckBoxColumn12
        '
        Me.DataGridViewCheckBoxColumn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn12.HeaderText = "Mute"
        Me.DataGridViewCheckBoxColumn12.Name = "DataGridViewCheckBoxColumn12"
        Me.DataGridViewCheckBoxColumn12.Width = 60
        '
        'DataGridViewCheckBoxColumn13
        '
        Me.DataGridViewCheckBoxColumn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn13.HeaderText = "Loud"
        Me.DataGridViewCheckBoxColumn13.Name = "DataGridViewCheckBoxColumn13"
        Me.DataGridViewCheckBoxColumn13.Width = 60
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "EQ"
        Me.Column1.Name = "Column1"
        '
        'dgZoneInfo
        '
        Me.dgZoneInfo.AllowUserToAddRows = False
        Me.dgZoneInfo.AllowUserToDeleteRows = False
        Me.dgZoneInfo.AllowUserToResizeRows = False
        Me.dgZoneInfo.BackgroundColor = System.Drawing.Color.Silver
        Me.dgZoneInfo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgZoneInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgZoneInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewCheckBoxColumn3})
        Me.dgZoneInfo.Location = New System.Drawing.Point(434, 32)
        Me.dgZoneInfo.MultiSelect = False
        Me.dgZoneInfo.Name = "dgZoneInfo"
        Me.dgZoneInfo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgZoneInfo.RowHeadersVisible = False
        Me.dgZoneInfo.Size = New System.Drawing.Size(182, 215)
        Me.dgZoneInfo.TabIndex = 31
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Zone ID"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewCheckBoxColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Mute"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        '
        'dgSourceInfo
        '
        Me.dgSourceInfo.AllowUserToAddRows = False
        Me.dgSourceInfo.AllowUserToDeleteRows = False
        Me.dgSourceInfo.AllowUserToResizeRows = False
        Me.dgSourceInfo.BackgroundColor = System.Drawing.Color.Silver
        Me.dgSourceInfo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgSourceInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgSourceInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column5})
        Me.dgSourceInfo.Location = New System.Drawing.Point(620, 32)
        Me.dgSourceInfo.MultiSelect = False
        Me.dgSourceInfo.Name = "dgSourceInfo"
        Me.dgSourceInfo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgSourceInfo.RowHeadersVisible = False
        Me.dgSourceInfo.Size = New System.Drawing.Size(365, 215)
        Me.dgSourceInfo.TabIndex = 31
        '
        'Column7
        '
        Me.Column7.HeaderText = "Src ID"
        Me.Column7.MaxInputLength = 10
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "Gain"
        Me.Column8.MaxInputLength = 4
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        '
        'Column9
        '
        Me.Column9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column9.HeaderText = "Mute"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "Bundle"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "Channel"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 60
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "SimeID"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'TabPageOutputs
        '
        Me.TabPageOutputs.BackColor = System.Drawing.Color.Silver
        Me.TabPageOutputs.Controls.Add(Me.SplitContainerOutputsDetail)
        Me.TabPageOutputs.Location = New System.Drawing.Point(4, 31)
        Me.TabPageOutputs.Name = "TabPageOutputs"
        Me.TabPageOutputs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOutputs.Size = New System.Drawing.Size(1039, 330)
        Me.TabPageOutputs.TabIndex = 1
        Me.TabPageOutputs.Text = "Outputs Detail"
        '
        'SplitContainerOutputsDetail
        '
        Me.SplitContainerOutputsDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerOutputsDetail.IsSplitterFixed = True
        Me.SplitContainerOutputsDetail.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerOutputsDetail.Name = "SplitContainerOutputsDetail"
        Me.SplitContainerOutputsDetail.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerOutputsDetail.Panel2
        '
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.dgPrioConfig)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.dgBackupConfig)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.dgOutputErrors)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.LabelStatusFlags)
        Me.SplitContainerOutputsDetail.Panel2.Controls.Add(Me.dgOutputStatus)
        Me.SplitContainerOutputsDetail.Size = New System.Drawing.Size(1033, 324)
        Me.SplitContainerOutputsDetail.SplitterDistance = 25
        Me.SplitContainerOutputsDetail.TabIndex = 1
        '
        'dgPrioConfig
        '
        Me.dgPrioConfig.AllowUserToAddRows = False
        Me.dgPrioConfig.AllowUserToDeleteRows = False
        Me.dgPrioConfig.AllowUserToResizeRows = False
        Me.dgPrioConfig.BackgroundColor = System.Drawing.Color.Silver
        Me.dgPrioConfig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgPrioConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPrioConfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn11, Me.DataGridViewCheckBoxColumn15, Me.DataGridViewCheckBoxColumn16})
        Me.dgPrioConfig.Location = New System.Drawing.Point(752, 45)
        Me.dgPrioConfig.MultiSelect = False
        Me.dgPrioConfig.Name = "dgPrioConfig"
        Me.dgPrioConfig.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPrioConfig.RowHeadersVisible = False
        Me.dgPrioConfig.Size = New System.Drawing.Size(266, 215)
        Me.dgPrioConfig.TabIndex = 40
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn1.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 32
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewCheckBoxColumn11
        '
        Me.DataGridViewCheckBoxColumn11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn11.HeaderText = "Over Mute"
        Me.DataGridViewCheckBoxColumn11.Name = "DataGridViewCheckBoxColumn11"
        Me.DataGridViewCheckBoxColumn11.ReadOnly = True
        Me.DataGridViewCheckBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn11.Width = 70
        '
        'DataGridViewCheckBoxColumn15
        '
        Me.DataGridViewCheckBoxColumn15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn15.HeaderText = "Vol Over"
        Me.DataGridViewCheckBoxColumn15.Name = "DataGridViewCheckBoxColumn15"
        Me.DataGridViewCheckBoxColumn15.ReadOnly = True
        Me.DataGridViewCheckBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn15.Width = 70
        '
        'DataGridViewCheckBoxColumn16
        '
        Me.DataGridViewCheckBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewCheckBoxColumn16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn16.HeaderText = "Vol Offset"
        Me.DataGridViewCheckBoxColumn16.Name = "DataGridViewCheckBoxColumn16"
        Me.DataGridViewCheckBoxColumn16.ReadOnly = True
        Me.DataGridViewCheckBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'dgBackupConfig
        '
        Me.dgBackupConfig.AllowUserToAddRows = False
        Me.dgBackupConfig.AllowUserToDeleteRows = False
        Me.dgBackupConfig.AllowUserToResizeRows = False
        Me.dgBackupConfig.BackgroundColor = System.Drawing.Color.Silver
        Me.dgBackupConfig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgBackupConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgBackupConfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.Column4, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn14})
        Me.dgBackupConfig.Location = New System.Drawing.Point(516, 45)
        Me.dgBackupConfig.MultiSelect = False
        Me.dgBackupConfig.Name = "dgBackupConfig"
        Me.dgBackupConfig.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgBackupConfig.RowHeadersVisible = False
        Me.dgBackupConfig.Size = New System.Drawing.Size(230, 215)
        Me.dgBackupConfig.TabIndex = 40
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Is Bkp"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn1.Width = 55
        '
        'Column4
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column4.HeaderText = "Bkp Ch"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Bkp On"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn2.Width = 55
        '
        'DataGridViewCheckBoxColumn14
        '
        Me.DataGridViewCheckBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewCheckBoxColumn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn14.HeaderText = "Bkp Err"
        Me.DataGridViewCheckBoxColumn14.Name = "DataGridViewCheckBoxColumn14"
        Me.DataGridViewCheckBoxColumn14.ReadOnly = True
        Me.DataGridViewCheckBoxColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'dgOutputErrors
        '
        Me.dgOutputErrors.AllowUserToAddRows = False
        Me.dgOutputErrors.AllowUserToDeleteRows = False
        Me.dgOutputErrors.AllowUserToResizeRows = False
        Me.dgOutputErrors.BackgroundColor = System.Drawing.Color.Silver
        Me.dgOutputErrors.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOutputErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOutputErrors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn5, Me.DataGridViewCheckBoxColumn7, Me.DataGridViewCheckBoxColumn6, Me.DataGridViewCheckBoxColumn8, Me.DataGridViewCheckBoxColumn9, Me.DataGridViewCheckBoxColumn10})
        Me.dgOutputErrors.Location = New System.Drawing.Point(160, 45)
        Me.dgOutputErrors.MultiSelect = False
        Me.dgOutputErrors.Name = "dgOutputErrors"
        Me.dgOutputErrors.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOutputErrors.RowHeadersVisible = False
        Me.dgOutputErrors.Size = New System.Drawing.Size(353, 215)
        Me.dgOutputErrors.TabIndex = 40
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn5.HeaderText = "EOL A"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.ReadOnly = True
        Me.DataGridViewCheckBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn5.Width = 50
        '
        'DataGridViewCheckBoxColumn7
        '
        Me.DataGridViewCheckBoxColumn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn7.HeaderText = "EOL B"
        Me.DataGridViewCheckBoxColumn7.Name = "DataGridViewCheckBoxColumn7"
        Me.DataGridViewCheckBoxColumn7.ReadOnly = True
        Me.DataGridViewCheckBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn7.Width = 50
        '
        'DataGridViewCheckBoxColumn6
        '
        Me.DataGridViewCheckBoxColumn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn6.HeaderText = "OPENC"
        Me.DataGridViewCheckBoxColumn6.Name = "DataGridViewCheckBoxColumn6"
        Me.DataGridViewCheckBoxColumn6.ReadOnly = True
        Me.DataGridViewCheckBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn6.Width = 60
        '
        'DataGridViewCheckBoxColumn8
        '
        Me.DataGridViewCheckBoxColumn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn8.HeaderText = "SHORTC"
        Me.DataGridViewCheckBoxColumn8.Name = "DataGridViewCheckBoxColumn8"
        Me.DataGridViewCheckBoxColumn8.ReadOnly = True
        Me.DataGridViewCheckBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn8.Width = 60
        '
        'DataGridViewCheckBoxColumn9
        '
        Me.DataGridViewCheckBoxColumn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn9.HeaderText = "Z MEAS"
        Me.DataGridViewCheckBoxColumn9.Name = "DataGridViewCheckBoxColumn9"
        Me.DataGridViewCheckBoxColumn9.ReadOnly = True
        Me.DataGridViewCheckBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn9.Width = 70
        '
        'DataGridViewCheckBoxColumn10
        '
        Me.DataGridViewCheckBoxColumn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn10.HeaderText = "AMP CH"
        Me.DataGridViewCheckBoxColumn10.Name = "DataGridViewCheckBoxColumn10"
        Me.DataGridViewCheckBoxColumn10.ReadOnly = True
        Me.DataGridViewCheckBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn10.Width = 60
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(749, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Prio Config"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(513, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Backup Config"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Error Flags"
        '
        'LabelStatusFlags
        '
        Me.LabelStatusFlags.AutoSize = True
        Me.LabelStatusFlags.Location = New System.Drawing.Point(8, 27)
        Me.LabelStatusFlags.Name = "LabelStatusFlags"
        Me.LabelStatusFlags.Size = New System.Drawing.Size(41, 15)
        Me.LabelStatusFlags.TabIndex = 38
        Me.LabelStatusFlags.Text = "Status"
        '
        'dgOutputStatus
        '
        Me.dgOutputStatus.AllowUserToAddRows = False
        Me.dgOutputStatus.AllowUserToDeleteRows = False
        Me.dgOutputStatus.AllowUserToResizeRows = False
        Me.dgOutputStatus.BackgroundColor = System.Drawing.Color.Silver
        Me.dgOutputStatus.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOutputStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOutputStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15, Me.DataGridViewCheckBoxColumn4, Me.Column3})
        Me.dgOutputStatus.Location = New System.Drawing.Point(11, 45)
        Me.dgOutputStatus.MultiSelect = False
        Me.dgOutputStatus.Name = "dgOutputStatus"
        Me.dgOutputStatus.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOutputStatus.RowHeadersVisible = False
        Me.dgOutputStatus.Size = New System.Drawing.Size(143, 215)
        Me.dgOutputStatus.TabIndex = 39
        '
        'Column15
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column15.HeaderText = "Local ID"
        Me.Column15.MaxInputLength = 32
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn4.HeaderText = "EMG"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.ReadOnly = True
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn4.Width = 40
        '
        'Column3
        '
        Me.Column3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column3.HeaderText = "FLT"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 40
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'formZoneManagerEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1047, 447)
        Me.Controls.Add(Me.SplitContainerTop)
        Me.Controls.Add(Me.StatusStrip1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formZoneManagerEx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zone Manager"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainerTop.Panel1.ResumeLayout(False)
        Me.SplitContainerTop.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerTop.ResumeLayout(False)
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageSysView.ResumeLayout(False)
        Me.SplitContainerSystem.Panel1.ResumeLayout(False)
        Me.SplitContainerSystem.Panel1.PerformLayout()
        Me.SplitContainerSystem.Panel2.ResumeLayout(False)
        Me.SplitContainerSystem.Panel2.PerformLayout()
        CType(Me.SplitContainerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSystem.ResumeLayout(False)
        CType(Me.numPrioInVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOutputConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgZoneInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSourceInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOutputs.ResumeLayout(False)
        Me.SplitContainerOutputsDetail.Panel2.ResumeLayout(False)
        Me.SplitContainerOutputsDetail.Panel2.PerformLayout()
        CType(Me.SplitContainerOutputsDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerOutputsDetail.ResumeLayout(False)
        CType(Me.dgPrioConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgBackupConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOutputErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOutputStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainerTop As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSysView As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainerSystem As System.Windows.Forms.SplitContainer
    Friend WithEvents dgSourceInfo As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageOutputs As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainerOutputsDetail As System.Windows.Forms.SplitContainer
    Friend WithEvents dgOutputConfig As System.Windows.Forms.DataGridView
    Friend WithEvents LabelSourceInfo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelZoneInfo As System.Windows.Forms.Label
    Friend WithEvents dgZoneInfo As System.Windows.Forms.DataGridView
    Friend WithEvents LabelStatusFlags As System.Windows.Forms.Label
    Friend WithEvents dgOutputStatus As System.Windows.Forms.DataGridView
    Friend WithEvents dgBackupConfig As System.Windows.Forms.DataGridView
    Friend WithEvents dgOutputErrors As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numPrioInVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn13 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgPrioConfig As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn10 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn15 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn16 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn14 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
