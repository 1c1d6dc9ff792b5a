Partial Class formZoneManager
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageSources = New System.Windows.Forms.TabPage()
        Me.SplitContainerSources = New System.Windows.Forms.SplitContainer()
        Me.PanelHiddenStats = New System.Windows.Forms.Panel()
        Me.LabelHiddenSrcActive = New System.Windows.Forms.Label()
        Me.LabelHiddenSrcTotal = New System.Windows.Forms.Label()
        Me.rbHiddenSources = New System.Windows.Forms.RadioButton()
        Me.rbNormalSources = New System.Windows.Forms.RadioButton()
        Me.dgHiddenSources = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgSources = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageOutputs = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.labelCountPanelOutputs = New System.Windows.Forms.Label()
        Me.dgOutputs = New System.Windows.Forms.DataGridView()
        Me.TabPageZones = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.labelCountPanelZones = New System.Windows.Forms.Label()
        Me.dgZones = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZoneEventId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZoneName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZoneDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageZoneBuilder = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnExportExtraInfo = New System.Windows.Forms.Button()
        Me.btnImportExtraInfo = New System.Windows.Forms.Button()
        Me.btnFactoryReset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgZonesBuilder = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRemoveZones = New System.Windows.Forms.Button()
        Me.btnAddZone = New System.Windows.Forms.Button()
        Me.labelZonesCount = New System.Windows.Forms.Label()
        Me.GroupOutputAssignation = New System.Windows.Forms.GroupBox()
        Me.btnUndoChanges = New System.Windows.Forms.Button()
        Me.btnConfirmAssignation = New System.Windows.Forms.Button()
        Me.ListAssignedOutputs = New System.Windows.Forms.ListBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.labelOutputsCount = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dgOutputsBuilder = New System.Windows.Forms.DataGridView()
        Me.Column20 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectNoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageOthers = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.labelCnSourcesCount = New System.Windows.Forms.Label()
        Me.dgCobranetSources = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbNewCobranetSource = New System.Windows.Forms.GroupBox()
        Me.textCobranetSrcDesc = New System.Windows.Forms.TextBox()
        Me.textCobranetSrcName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numCobranetSrcChannel = New System.Windows.Forms.NumericUpDown()
        Me.numCobranetSrcBundle = New System.Windows.Forms.NumericUpDown()
        Me.btnAddCobranetSource = New System.Windows.Forms.Button()
        Me.btnClearCobranetSource = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.comboBroadcastEnable = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.checkBroadcastSrc8 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc7 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc6 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc5 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc4 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc3 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc2 = New System.Windows.Forms.CheckBox()
        Me.checkBroadcastSrc1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.numTxCobranetBundle = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.textCurrentZone = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.listBackups = New System.Windows.Forms.ListBox()
        Me.checkIsBackupCh = New System.Windows.Forms.CheckBox()
        Me.listOutputs = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainerTop = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutputZoneId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutputGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutputZoneGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutputTotalGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn13 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn14 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colOutputName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutputDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageSources.SuspendLayout()
        CType(Me.SplitContainerSources, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSources.Panel1.SuspendLayout()
        Me.SplitContainerSources.Panel2.SuspendLayout()
        Me.SplitContainerSources.SuspendLayout()
        Me.PanelHiddenStats.SuspendLayout()
        CType(Me.dgHiddenSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSources, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageOutputs.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgOutputs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageZones.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgZones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageZoneBuilder.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgZonesBuilder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupOutputAssignation.SuspendLayout()
        CType(Me.dgOutputsBuilder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPageOthers.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgCobranetSources, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNewCobranetSource.SuspendLayout()
        CType(Me.numCobranetSrcChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCobranetSrcBundle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numTxCobranetBundle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SplitContainerTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerTop.Panel1.SuspendLayout()
        Me.SplitContainerTop.Panel2.SuspendLayout()
        Me.SplitContainerTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(919, 3)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 30
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 561)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1005, 22)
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
        'TabControlMain
        '
        Me.TabControlMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlMain.Controls.Add(Me.TabPageSources)
        Me.TabControlMain.Controls.Add(Me.TabPageOutputs)
        Me.TabControlMain.Controls.Add(Me.TabPageZones)
        Me.TabControlMain.Controls.Add(Me.TabPageZoneBuilder)
        Me.TabControlMain.Controls.Add(Me.TabPageOthers)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlMain.ItemSize = New System.Drawing.Size(120, 27)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlMain.Multiline = True
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(1005, 521)
        Me.TabControlMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlMain.TabIndex = 31
        '
        'TabPageSources
        '
        Me.TabPageSources.BackColor = System.Drawing.Color.Silver
        Me.TabPageSources.Controls.Add(Me.SplitContainerSources)
        Me.TabPageSources.Location = New System.Drawing.Point(4, 31)
        Me.TabPageSources.Name = "TabPageSources"
        Me.TabPageSources.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSources.Size = New System.Drawing.Size(997, 486)
        Me.TabPageSources.TabIndex = 0
        Me.TabPageSources.Text = "Sources"
        '
        'SplitContainerSources
        '
        Me.SplitContainerSources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSources.IsSplitterFixed = True
        Me.SplitContainerSources.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerSources.Name = "SplitContainerSources"
        Me.SplitContainerSources.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSources.Panel1
        '
        Me.SplitContainerSources.Panel1.Controls.Add(Me.PanelHiddenStats)
        Me.SplitContainerSources.Panel1.Controls.Add(Me.rbHiddenSources)
        Me.SplitContainerSources.Panel1.Controls.Add(Me.rbNormalSources)
        '
        'SplitContainerSources.Panel2
        '
        Me.SplitContainerSources.Panel2.Controls.Add(Me.dgHiddenSources)
        Me.SplitContainerSources.Panel2.Controls.Add(Me.dgSources)
        Me.SplitContainerSources.Size = New System.Drawing.Size(991, 480)
        Me.SplitContainerSources.SplitterDistance = 126
        Me.SplitContainerSources.TabIndex = 0
        '
        'PanelHiddenStats
        '
        Me.PanelHiddenStats.Controls.Add(Me.LabelHiddenSrcActive)
        Me.PanelHiddenStats.Controls.Add(Me.LabelHiddenSrcTotal)
        Me.PanelHiddenStats.Location = New System.Drawing.Point(786, 61)
        Me.PanelHiddenStats.Name = "PanelHiddenStats"
        Me.PanelHiddenStats.Size = New System.Drawing.Size(185, 44)
        Me.PanelHiddenStats.TabIndex = 1
        Me.PanelHiddenStats.Visible = False
        '
        'LabelHiddenSrcActive
        '
        Me.LabelHiddenSrcActive.AutoSize = True
        Me.LabelHiddenSrcActive.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelHiddenSrcActive.Location = New System.Drawing.Point(13, 25)
        Me.LabelHiddenSrcActive.Name = "LabelHiddenSrcActive"
        Me.LabelHiddenSrcActive.Size = New System.Drawing.Size(58, 15)
        Me.LabelHiddenSrcActive.TabIndex = 5
        Me.LabelHiddenSrcActive.Text = "Active = 0"
        '
        'LabelHiddenSrcTotal
        '
        Me.LabelHiddenSrcTotal.AutoSize = True
        Me.LabelHiddenSrcTotal.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelHiddenSrcTotal.Location = New System.Drawing.Point(12, 5)
        Me.LabelHiddenSrcTotal.Name = "LabelHiddenSrcTotal"
        Me.LabelHiddenSrcTotal.Size = New System.Drawing.Size(146, 15)
        Me.LabelHiddenSrcTotal.TabIndex = 4
        Me.LabelHiddenSrcTotal.Text = "Hidden sources count = 0"
        '
        'rbHiddenSources
        '
        Me.rbHiddenSources.AutoSize = True
        Me.rbHiddenSources.Location = New System.Drawing.Point(803, 39)
        Me.rbHiddenSources.Name = "rbHiddenSources"
        Me.rbHiddenSources.Size = New System.Drawing.Size(138, 19)
        Me.rbHiddenSources.TabIndex = 0
        Me.rbHiddenSources.Text = "View hidden sources"
        Me.rbHiddenSources.UseVisualStyleBackColor = True
        '
        'rbNormalSources
        '
        Me.rbNormalSources.AutoSize = True
        Me.rbNormalSources.Checked = True
        Me.rbNormalSources.Location = New System.Drawing.Point(803, 14)
        Me.rbNormalSources.Name = "rbNormalSources"
        Me.rbNormalSources.Size = New System.Drawing.Size(133, 19)
        Me.rbNormalSources.TabIndex = 0
        Me.rbNormalSources.TabStop = True
        Me.rbNormalSources.Text = "View public sources"
        Me.rbNormalSources.UseVisualStyleBackColor = True
        '
        'dgHiddenSources
        '
        Me.dgHiddenSources.AllowUserToAddRows = False
        Me.dgHiddenSources.AllowUserToDeleteRows = False
        Me.dgHiddenSources.AllowUserToResizeRows = False
        Me.dgHiddenSources.BackgroundColor = System.Drawing.Color.Silver
        Me.dgHiddenSources.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgHiddenSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgHiddenSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgHiddenSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn10, Me.DataGridViewCheckBoxColumn4, Me.Column22, Me.Column21, Me.Column18, Me.Column19})
        Me.dgHiddenSources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgHiddenSources.Location = New System.Drawing.Point(0, 0)
        Me.dgHiddenSources.MultiSelect = False
        Me.dgHiddenSources.Name = "dgHiddenSources"
        Me.dgHiddenSources.ReadOnly = True
        Me.dgHiddenSources.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgHiddenSources.RowHeadersVisible = False
        Me.dgHiddenSources.Size = New System.Drawing.Size(991, 350)
        Me.dgHiddenSources.TabIndex = 32
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Local ID"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn12.HeaderText = "Sime Id"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn4.HeaderText = "Mute"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.ReadOnly = True
        Me.DataGridViewCheckBoxColumn4.Width = 70
        '
        'Column22
        '
        Me.Column22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column22.HeaderText = "Permanent"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column22.Width = 90
        '
        'Column21
        '
        Me.Column21.HeaderText = "Prio Level"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column18
        '
        Me.Column18.HeaderText = "Bundle"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column19.HeaderText = "Channel"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'dgSources
        '
        Me.dgSources.AllowUserToAddRows = False
        Me.dgSources.AllowUserToDeleteRows = False
        Me.dgSources.AllowUserToResizeRows = False
        Me.dgSources.BackgroundColor = System.Drawing.Color.Silver
        Me.dgSources.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14})
        Me.dgSources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSources.Location = New System.Drawing.Point(0, 0)
        Me.dgSources.MultiSelect = False
        Me.dgSources.Name = "dgSources"
        Me.dgSources.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgSources.RowHeadersVisible = False
        Me.dgSources.Size = New System.Drawing.Size(991, 350)
        Me.dgSources.TabIndex = 31
        '
        'Column7
        '
        Me.Column7.HeaderText = "ID"
        Me.Column7.MaxInputLength = 10
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "Gain"
        Me.Column8.MaxInputLength = 4
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 70
        '
        'Column9
        '
        Me.Column9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column9.HeaderText = "Mute"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 80
        '
        'Column10
        '
        Me.Column10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column10.HeaderText = "Enhancer"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 80
        '
        'Column11
        '
        Me.Column11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column11.HeaderText = "Equalizer"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 80
        '
        'Column12
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column12.HeaderText = "EventId"
        Me.Column12.MaxInputLength = 10
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 80
        '
        'Column13
        '
        Me.Column13.HeaderText = "Name"
        Me.Column13.MaxInputLength = 32
        Me.Column13.Name = "Column13"
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 150
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column14.HeaderText = "Description"
        Me.Column14.MaxInputLength = 64
        Me.Column14.Name = "Column14"
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPageOutputs
        '
        Me.TabPageOutputs.BackColor = System.Drawing.Color.Silver
        Me.TabPageOutputs.Controls.Add(Me.SplitContainer2)
        Me.TabPageOutputs.Location = New System.Drawing.Point(4, 31)
        Me.TabPageOutputs.Name = "TabPageOutputs"
        Me.TabPageOutputs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOutputs.Size = New System.Drawing.Size(997, 486)
        Me.TabPageOutputs.TabIndex = 1
        Me.TabPageOutputs.Text = "Outputs"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.labelCountPanelOutputs)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgOutputs)
        Me.SplitContainer2.Size = New System.Drawing.Size(991, 480)
        Me.SplitContainer2.SplitterDistance = 126
        Me.SplitContainer2.TabIndex = 1
        '
        'labelCountPanelOutputs
        '
        Me.labelCountPanelOutputs.ForeColor = System.Drawing.Color.DarkBlue
        Me.labelCountPanelOutputs.Location = New System.Drawing.Point(892, 95)
        Me.labelCountPanelOutputs.Name = "labelCountPanelOutputs"
        Me.labelCountPanelOutputs.Size = New System.Drawing.Size(94, 15)
        Me.labelCountPanelOutputs.TabIndex = 39
        Me.labelCountPanelOutputs.Text = "Count = 0"
        Me.labelCountPanelOutputs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgOutputs
        '
        Me.dgOutputs.AllowUserToAddRows = False
        Me.dgOutputs.AllowUserToDeleteRows = False
        Me.dgOutputs.AllowUserToResizeRows = False
        Me.dgOutputs.BackgroundColor = System.Drawing.Color.Silver
        Me.dgOutputs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgOutputs.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOutputs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOutputs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.colOutputZoneId, Me.Column3, Me.colOutputGain, Me.colOutputZoneGain, Me.colOutputTotalGain, Me.DataGridViewCheckBoxColumn12, Me.DataGridViewCheckBoxColumn13, Me.DataGridViewCheckBoxColumn14, Me.Column2, Me.Column4, Me.Column5, Me.Column15, Me.Column16, Me.Column6, Me.colOutputName, Me.colOutputDesc})
        Me.dgOutputs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgOutputs.Location = New System.Drawing.Point(0, 0)
        Me.dgOutputs.MultiSelect = False
        Me.dgOutputs.Name = "dgOutputs"
        Me.dgOutputs.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOutputs.RowHeadersVisible = False
        Me.dgOutputs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgOutputs.Size = New System.Drawing.Size(991, 350)
        Me.dgOutputs.TabIndex = 32
        '
        'TabPageZones
        '
        Me.TabPageZones.BackColor = System.Drawing.Color.Silver
        Me.TabPageZones.Controls.Add(Me.SplitContainer3)
        Me.TabPageZones.Location = New System.Drawing.Point(4, 31)
        Me.TabPageZones.Name = "TabPageZones"
        Me.TabPageZones.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageZones.Size = New System.Drawing.Size(997, 486)
        Me.TabPageZones.TabIndex = 2
        Me.TabPageZones.Text = "Zones"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.labelCountPanelZones)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgZones)
        Me.SplitContainer3.Size = New System.Drawing.Size(991, 480)
        Me.SplitContainer3.SplitterDistance = 125
        Me.SplitContainer3.TabIndex = 1
        '
        'labelCountPanelZones
        '
        Me.labelCountPanelZones.ForeColor = System.Drawing.Color.DarkBlue
        Me.labelCountPanelZones.Location = New System.Drawing.Point(892, 95)
        Me.labelCountPanelZones.Name = "labelCountPanelZones"
        Me.labelCountPanelZones.Size = New System.Drawing.Size(94, 15)
        Me.labelCountPanelZones.TabIndex = 38
        Me.labelCountPanelZones.Text = "Count = 0"
        Me.labelCountPanelZones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgZones
        '
        Me.dgZones.AllowUserToAddRows = False
        Me.dgZones.AllowUserToDeleteRows = False
        Me.dgZones.AllowUserToResizeRows = False
        Me.dgZones.BackgroundColor = System.Drawing.Color.Silver
        Me.dgZones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgZones.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgZones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgZones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn7, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewCheckBoxColumn8, Me.DataGridViewTextBoxColumn5, Me.colZoneEventId, Me.colZoneName, Me.colZoneDesc})
        Me.dgZones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgZones.Location = New System.Drawing.Point(0, 0)
        Me.dgZones.MultiSelect = False
        Me.dgZones.Name = "dgZones"
        Me.dgZones.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgZones.RowHeadersVisible = False
        Me.dgZones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgZones.Size = New System.Drawing.Size(991, 351)
        Me.dgZones.TabIndex = 33
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Source"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 55
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Mute"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Disarm"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Width = 50
        '
        'DataGridViewCheckBoxColumn7
        '
        Me.DataGridViewCheckBoxColumn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn7.HeaderText = "Mic Ptt"
        Me.DataGridViewCheckBoxColumn7.Name = "DataGridViewCheckBoxColumn7"
        Me.DataGridViewCheckBoxColumn7.ReadOnly = True
        Me.DataGridViewCheckBoxColumn7.Width = 50
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn3.HeaderText = "EMG"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Width = 40
        '
        'DataGridViewCheckBoxColumn8
        '
        Me.DataGridViewCheckBoxColumn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn8.HeaderText = "FLT"
        Me.DataGridViewCheckBoxColumn8.Name = "DataGridViewCheckBoxColumn8"
        Me.DataGridViewCheckBoxColumn8.ReadOnly = True
        Me.DataGridViewCheckBoxColumn8.Width = 40
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Acsi Src"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'colZoneEventId
        '
        Me.colZoneEventId.HeaderText = "EventId"
        Me.colZoneEventId.Name = "colZoneEventId"
        Me.colZoneEventId.ReadOnly = True
        Me.colZoneEventId.Width = 60
        '
        'colZoneName
        '
        Me.colZoneName.HeaderText = "Name"
        Me.colZoneName.MaxInputLength = 32
        Me.colZoneName.Name = "colZoneName"
        Me.colZoneName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colZoneName.Width = 150
        '
        'colZoneDesc
        '
        Me.colZoneDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colZoneDesc.HeaderText = "Description"
        Me.colZoneDesc.MaxInputLength = 64
        Me.colZoneDesc.Name = "colZoneDesc"
        Me.colZoneDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPageZoneBuilder
        '
        Me.TabPageZoneBuilder.BackColor = System.Drawing.Color.Silver
        Me.TabPageZoneBuilder.Controls.Add(Me.GroupBox5)
        Me.TabPageZoneBuilder.Controls.Add(Me.GroupBox1)
        Me.TabPageZoneBuilder.Controls.Add(Me.GroupOutputAssignation)
        Me.TabPageZoneBuilder.Location = New System.Drawing.Point(4, 31)
        Me.TabPageZoneBuilder.Name = "TabPageZoneBuilder"
        Me.TabPageZoneBuilder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageZoneBuilder.Size = New System.Drawing.Size(997, 486)
        Me.TabPageZoneBuilder.TabIndex = 5
        Me.TabPageZoneBuilder.Text = "Builder"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnExportExtraInfo)
        Me.GroupBox5.Controls.Add(Me.btnImportExtraInfo)
        Me.GroupBox5.Controls.Add(Me.btnFactoryReset)
        Me.GroupBox5.Location = New System.Drawing.Point(30, 401)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(384, 67)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tools"
        '
        'btnExportExtraInfo
        '
        Me.btnExportExtraInfo.Location = New System.Drawing.Point(256, 20)
        Me.btnExportExtraInfo.Name = "btnExportExtraInfo"
        Me.btnExportExtraInfo.Size = New System.Drawing.Size(99, 40)
        Me.btnExportExtraInfo.TabIndex = 40
        Me.btnExportExtraInfo.Text = "Export Extra Info"
        Me.btnExportExtraInfo.UseVisualStyleBackColor = True
        '
        'btnImportExtraInfo
        '
        Me.btnImportExtraInfo.Location = New System.Drawing.Point(138, 20)
        Me.btnImportExtraInfo.Name = "btnImportExtraInfo"
        Me.btnImportExtraInfo.Size = New System.Drawing.Size(99, 40)
        Me.btnImportExtraInfo.TabIndex = 40
        Me.btnImportExtraInfo.Text = "Import Extra Info"
        Me.btnImportExtraInfo.UseVisualStyleBackColor = True
        '
        'btnFactoryReset
        '
        Me.btnFactoryReset.ForeColor = System.Drawing.Color.DarkRed
        Me.btnFactoryReset.Location = New System.Drawing.Point(20, 20)
        Me.btnFactoryReset.Name = "btnFactoryReset"
        Me.btnFactoryReset.Size = New System.Drawing.Size(99, 40)
        Me.btnFactoryReset.TabIndex = 39
        Me.btnFactoryReset.Text = "Zone Manager Factory Reset"
        Me.btnFactoryReset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgZonesBuilder)
        Me.GroupBox1.Controls.Add(Me.btnRemoveZones)
        Me.GroupBox1.Controls.Add(Me.btnAddZone)
        Me.GroupBox1.Controls.Add(Me.labelZonesCount)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 379)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "System Zones"
        '
        'dgZonesBuilder
        '
        Me.dgZonesBuilder.AllowUserToAddRows = False
        Me.dgZonesBuilder.AllowUserToDeleteRows = False
        Me.dgZonesBuilder.AllowUserToResizeRows = False
        Me.dgZonesBuilder.BackgroundColor = System.Drawing.Color.Silver
        Me.dgZonesBuilder.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgZonesBuilder.ColumnHeadersHeight = 20
        Me.dgZonesBuilder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgZonesBuilder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.Column23, Me.DataGridViewTextBoxColumn27})
        Me.dgZonesBuilder.Location = New System.Drawing.Point(32, 34)
        Me.dgZonesBuilder.Name = "dgZonesBuilder"
        Me.dgZonesBuilder.ReadOnly = True
        Me.dgZonesBuilder.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgZonesBuilder.RowHeadersVisible = False
        Me.dgZonesBuilder.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgZonesBuilder.RowTemplate.Height = 20
        Me.dgZonesBuilder.RowTemplate.ReadOnly = True
        Me.dgZonesBuilder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgZonesBuilder.Size = New System.Drawing.Size(321, 300)
        Me.dgZonesBuilder.StandardTab = True
        Me.dgZonesBuilder.TabIndex = 34
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 40
        '
        'Column23
        '
        Me.Column23.HeaderText = "Size"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 60
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn27.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn27.MaxInputLength = 64
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnRemoveZones
        '
        Me.btnRemoveZones.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveZones.ForeColor = System.Drawing.Color.Red
        Me.btnRemoveZones.Location = New System.Drawing.Point(305, 340)
        Me.btnRemoveZones.Name = "btnRemoveZones"
        Me.btnRemoveZones.Size = New System.Drawing.Size(48, 29)
        Me.btnRemoveZones.TabIndex = 36
        Me.btnRemoveZones.Text = "-"
        Me.btnRemoveZones.UseVisualStyleBackColor = True
        '
        'btnAddZone
        '
        Me.btnAddZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddZone.ForeColor = System.Drawing.Color.Blue
        Me.btnAddZone.Location = New System.Drawing.Point(251, 340)
        Me.btnAddZone.Name = "btnAddZone"
        Me.btnAddZone.Size = New System.Drawing.Size(48, 29)
        Me.btnAddZone.TabIndex = 35
        Me.btnAddZone.Text = "+"
        Me.btnAddZone.UseVisualStyleBackColor = True
        '
        'labelZonesCount
        '
        Me.labelZonesCount.AutoSize = True
        Me.labelZonesCount.ForeColor = System.Drawing.Color.DarkBlue
        Me.labelZonesCount.Location = New System.Drawing.Point(254, 16)
        Me.labelZonesCount.Name = "labelZonesCount"
        Me.labelZonesCount.Size = New System.Drawing.Size(94, 15)
        Me.labelZonesCount.TabIndex = 37
        Me.labelZonesCount.Text = "Zones count = 0"
        '
        'GroupOutputAssignation
        '
        Me.GroupOutputAssignation.Controls.Add(Me.btnUndoChanges)
        Me.GroupOutputAssignation.Controls.Add(Me.btnConfirmAssignation)
        Me.GroupOutputAssignation.Controls.Add(Me.ListAssignedOutputs)
        Me.GroupOutputAssignation.Controls.Add(Me.Label18)
        Me.GroupOutputAssignation.Controls.Add(Me.labelOutputsCount)
        Me.GroupOutputAssignation.Controls.Add(Me.Label17)
        Me.GroupOutputAssignation.Controls.Add(Me.dgOutputsBuilder)
        Me.GroupOutputAssignation.Location = New System.Drawing.Point(436, 16)
        Me.GroupOutputAssignation.Name = "GroupOutputAssignation"
        Me.GroupOutputAssignation.Size = New System.Drawing.Size(524, 452)
        Me.GroupOutputAssignation.TabIndex = 38
        Me.GroupOutputAssignation.TabStop = False
        Me.GroupOutputAssignation.Text = "Output Channels Assignation"
        '
        'btnUndoChanges
        '
        Me.btnUndoChanges.ForeColor = System.Drawing.Color.Black
        Me.btnUndoChanges.Location = New System.Drawing.Point(210, 364)
        Me.btnUndoChanges.Name = "btnUndoChanges"
        Me.btnUndoChanges.Size = New System.Drawing.Size(132, 24)
        Me.btnUndoChanges.TabIndex = 39
        Me.btnUndoChanges.Text = "Undo Changes"
        Me.btnUndoChanges.UseVisualStyleBackColor = True
        '
        'btnConfirmAssignation
        '
        Me.btnConfirmAssignation.ForeColor = System.Drawing.Color.Black
        Me.btnConfirmAssignation.Location = New System.Drawing.Point(357, 364)
        Me.btnConfirmAssignation.Name = "btnConfirmAssignation"
        Me.btnConfirmAssignation.Size = New System.Drawing.Size(132, 24)
        Me.btnConfirmAssignation.TabIndex = 39
        Me.btnConfirmAssignation.Text = "Confirm Changes"
        Me.btnConfirmAssignation.UseVisualStyleBackColor = True
        '
        'ListAssignedOutputs
        '
        Me.ListAssignedOutputs.BackColor = System.Drawing.Color.White
        Me.ListAssignedOutputs.Enabled = False
        Me.ListAssignedOutputs.ForeColor = System.Drawing.Color.Black
        Me.ListAssignedOutputs.FormattingEnabled = True
        Me.ListAssignedOutputs.ItemHeight = 15
        Me.ListAssignedOutputs.Items.AddRange(New Object() {""})
        Me.ListAssignedOutputs.Location = New System.Drawing.Point(39, 69)
        Me.ListAssignedOutputs.Name = "ListAssignedOutputs"
        Me.ListAssignedOutputs.Size = New System.Drawing.Size(99, 289)
        Me.ListAssignedOutputs.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(36, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(114, 32)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Output channels for selected Zone"
        '
        'labelOutputsCount
        '
        Me.labelOutputsCount.AutoSize = True
        Me.labelOutputsCount.ForeColor = System.Drawing.Color.DarkBlue
        Me.labelOutputsCount.Location = New System.Drawing.Point(388, 33)
        Me.labelOutputsCount.Name = "labelOutputsCount"
        Me.labelOutputsCount.Size = New System.Drawing.Size(102, 15)
        Me.labelOutputsCount.TabIndex = 37
        Me.labelOutputsCount.Text = "Outputs count = 0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(201, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 15)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Edit output channels"
        '
        'dgOutputsBuilder
        '
        Me.dgOutputsBuilder.AllowUserToAddRows = False
        Me.dgOutputsBuilder.AllowUserToDeleteRows = False
        Me.dgOutputsBuilder.AllowUserToResizeRows = False
        Me.dgOutputsBuilder.BackgroundColor = System.Drawing.Color.Silver
        Me.dgOutputsBuilder.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOutputsBuilder.ColumnHeadersHeight = 20
        Me.dgOutputsBuilder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOutputsBuilder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22})
        Me.dgOutputsBuilder.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgOutputsBuilder.Location = New System.Drawing.Point(201, 52)
        Me.dgOutputsBuilder.Name = "dgOutputsBuilder"
        Me.dgOutputsBuilder.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOutputsBuilder.RowHeadersVisible = False
        Me.dgOutputsBuilder.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgOutputsBuilder.RowTemplate.Height = 20
        Me.dgOutputsBuilder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgOutputsBuilder.Size = New System.Drawing.Size(292, 311)
        Me.dgOutputsBuilder.StandardTab = True
        Me.dgOutputsBuilder.TabIndex = 34
        '
        'Column20
        '
        Me.Column20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column20.HeaderText = "Assigned"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 70
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 40
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn22.MaxInputLength = 128
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.SelectNoneToolStripMenuItem, Me.ToolStripSeparator1, Me.SelectToolStripMenuItem, Me.DeselectToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 98)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'SelectNoneToolStripMenuItem
        '
        Me.SelectNoneToolStripMenuItem.Name = "SelectNoneToolStripMenuItem"
        Me.SelectNoneToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectNoneToolStripMenuItem.Text = "Clear Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectToolStripMenuItem.Text = "Mark"
        '
        'DeselectToolStripMenuItem
        '
        Me.DeselectToolStripMenuItem.Name = "DeselectToolStripMenuItem"
        Me.DeselectToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeselectToolStripMenuItem.Text = "Un-mark"
        '
        'TabPageOthers
        '
        Me.TabPageOthers.BackColor = System.Drawing.Color.Silver
        Me.TabPageOthers.Controls.Add(Me.GroupBox3)
        Me.TabPageOthers.Controls.Add(Me.GroupBox4)
        Me.TabPageOthers.Controls.Add(Me.GroupBox2)
        Me.TabPageOthers.Location = New System.Drawing.Point(4, 31)
        Me.TabPageOthers.Name = "TabPageOthers"
        Me.TabPageOthers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOthers.Size = New System.Drawing.Size(997, 486)
        Me.TabPageOthers.TabIndex = 4
        Me.TabPageOthers.Text = "Cobranet & backup"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.labelCnSourcesCount)
        Me.GroupBox3.Controls.Add(Me.dgCobranetSources)
        Me.GroupBox3.Controls.Add(Me.gbNewCobranetSource)
        Me.GroupBox3.Controls.Add(Me.btnAddCobranetSource)
        Me.GroupBox3.Controls.Add(Me.btnClearCobranetSource)
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox3.Location = New System.Drawing.Point(346, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(374, 312)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cobranet Sources"
        '
        'labelCnSourcesCount
        '
        Me.labelCnSourcesCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCnSourcesCount.ForeColor = System.Drawing.Color.Black
        Me.labelCnSourcesCount.Location = New System.Drawing.Point(224, 179)
        Me.labelCnSourcesCount.Name = "labelCnSourcesCount"
        Me.labelCnSourcesCount.Size = New System.Drawing.Size(74, 15)
        Me.labelCnSourcesCount.TabIndex = 33
        Me.labelCnSourcesCount.Text = "Count = "
        Me.labelCnSourcesCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgCobranetSources
        '
        Me.dgCobranetSources.AllowUserToAddRows = False
        Me.dgCobranetSources.AllowUserToDeleteRows = False
        Me.dgCobranetSources.AllowUserToResizeRows = False
        Me.dgCobranetSources.BackgroundColor = System.Drawing.Color.Silver
        Me.dgCobranetSources.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgCobranetSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgCobranetSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCobranetSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.Column17})
        Me.dgCobranetSources.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgCobranetSources.Location = New System.Drawing.Point(3, 17)
        Me.dgCobranetSources.MultiSelect = False
        Me.dgCobranetSources.Name = "dgCobranetSources"
        Me.dgCobranetSources.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCobranetSources.RowHeadersVisible = False
        Me.dgCobranetSources.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCobranetSources.Size = New System.Drawing.Size(368, 162)
        Me.dgCobranetSources.TabIndex = 32
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn6.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn8.HeaderText = "Bundle"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn9.HeaderText = "Ch."
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 55
        '
        'Column17
        '
        Me.Column17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column17.HeaderText = "Name"
        Me.Column17.MaxInputLength = 100
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'gbNewCobranetSource
        '
        Me.gbNewCobranetSource.Controls.Add(Me.textCobranetSrcDesc)
        Me.gbNewCobranetSource.Controls.Add(Me.textCobranetSrcName)
        Me.gbNewCobranetSource.Controls.Add(Me.Label10)
        Me.gbNewCobranetSource.Controls.Add(Me.Label12)
        Me.gbNewCobranetSource.Controls.Add(Me.Label11)
        Me.gbNewCobranetSource.Controls.Add(Me.Label9)
        Me.gbNewCobranetSource.Controls.Add(Me.numCobranetSrcChannel)
        Me.gbNewCobranetSource.Controls.Add(Me.numCobranetSrcBundle)
        Me.gbNewCobranetSource.Location = New System.Drawing.Point(24, 211)
        Me.gbNewCobranetSource.Name = "gbNewCobranetSource"
        Me.gbNewCobranetSource.Size = New System.Drawing.Size(252, 93)
        Me.gbNewCobranetSource.TabIndex = 19
        Me.gbNewCobranetSource.TabStop = False
        Me.gbNewCobranetSource.Text = "New Cobranet Source Parameters"
        '
        'textCobranetSrcDesc
        '
        Me.textCobranetSrcDesc.Location = New System.Drawing.Point(60, 63)
        Me.textCobranetSrcDesc.Name = "textCobranetSrcDesc"
        Me.textCobranetSrcDesc.Size = New System.Drawing.Size(180, 21)
        Me.textCobranetSrcDesc.TabIndex = 18
        '
        'textCobranetSrcName
        '
        Me.textCobranetSrcName.Location = New System.Drawing.Point(60, 39)
        Me.textCobranetSrcName.Name = "textCobranetSrcName"
        Me.textCobranetSrcName.Size = New System.Drawing.Size(180, 21)
        Me.textCobranetSrcName.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(128, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Channel"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(14, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Descr."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(15, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 15)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Name"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(10, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 15)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Bundle"
        '
        'numCobranetSrcChannel
        '
        Me.numCobranetSrcChannel.Location = New System.Drawing.Point(183, 17)
        Me.numCobranetSrcChannel.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numCobranetSrcChannel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCobranetSrcChannel.Name = "numCobranetSrcChannel"
        Me.numCobranetSrcChannel.Size = New System.Drawing.Size(57, 21)
        Me.numCobranetSrcChannel.TabIndex = 1
        Me.numCobranetSrcChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCobranetSrcChannel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numCobranetSrcBundle
        '
        Me.numCobranetSrcBundle.Location = New System.Drawing.Point(60, 17)
        Me.numCobranetSrcBundle.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numCobranetSrcBundle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCobranetSrcBundle.Name = "numCobranetSrcBundle"
        Me.numCobranetSrcBundle.Size = New System.Drawing.Size(57, 21)
        Me.numCobranetSrcBundle.TabIndex = 0
        Me.numCobranetSrcBundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCobranetSrcBundle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnAddCobranetSource
        '
        Me.btnAddCobranetSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCobranetSource.ForeColor = System.Drawing.Color.Blue
        Me.btnAddCobranetSource.Location = New System.Drawing.Point(20, 179)
        Me.btnAddCobranetSource.Name = "btnAddCobranetSource"
        Me.btnAddCobranetSource.Size = New System.Drawing.Size(48, 29)
        Me.btnAddCobranetSource.TabIndex = 18
        Me.btnAddCobranetSource.Text = "+"
        Me.btnAddCobranetSource.UseVisualStyleBackColor = True
        '
        'btnClearCobranetSource
        '
        Me.btnClearCobranetSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearCobranetSource.ForeColor = System.Drawing.Color.Red
        Me.btnClearCobranetSource.Location = New System.Drawing.Point(74, 179)
        Me.btnClearCobranetSource.Name = "btnClearCobranetSource"
        Me.btnClearCobranetSource.Size = New System.Drawing.Size(48, 29)
        Me.btnClearCobranetSource.TabIndex = 17
        Me.btnClearCobranetSource.Text = "-"
        Me.btnClearCobranetSource.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.comboBroadcastEnable)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc8)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc7)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc6)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc5)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc4)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc3)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc2)
        Me.GroupBox4.Controls.Add(Me.checkBroadcastSrc1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.numTxCobranetBundle)
        Me.GroupBox4.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox4.Location = New System.Drawing.Point(346, 330)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(374, 98)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Own Sources Broadcast"
        '
        'comboBroadcastEnable
        '
        Me.comboBroadcastEnable.FormattingEnabled = True
        Me.comboBroadcastEnable.Items.AddRange(New Object() {"Disabled", "Enabled Dinamic", "Enabled Always"})
        Me.comboBroadcastEnable.Location = New System.Drawing.Point(120, 20)
        Me.comboBroadcastEnable.Name = "comboBroadcastEnable"
        Me.comboBroadcastEnable.Size = New System.Drawing.Size(121, 23)
        Me.comboBroadcastEnable.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(14, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(111, 15)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Sources Enable =>"
        '
        'checkBroadcastSrc8
        '
        Me.checkBroadcastSrc8.AutoSize = True
        Me.checkBroadcastSrc8.Checked = True
        Me.checkBroadcastSrc8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc8.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc8.Location = New System.Drawing.Point(297, 75)
        Me.checkBroadcastSrc8.Name = "checkBroadcastSrc8"
        Me.checkBroadcastSrc8.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc8.TabIndex = 20
        Me.checkBroadcastSrc8.Text = "Src8"
        Me.checkBroadcastSrc8.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc7
        '
        Me.checkBroadcastSrc7.AutoSize = True
        Me.checkBroadcastSrc7.Checked = True
        Me.checkBroadcastSrc7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc7.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc7.Location = New System.Drawing.Point(245, 75)
        Me.checkBroadcastSrc7.Name = "checkBroadcastSrc7"
        Me.checkBroadcastSrc7.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc7.TabIndex = 21
        Me.checkBroadcastSrc7.Text = "Src7"
        Me.checkBroadcastSrc7.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc6
        '
        Me.checkBroadcastSrc6.AutoSize = True
        Me.checkBroadcastSrc6.Checked = True
        Me.checkBroadcastSrc6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc6.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc6.Location = New System.Drawing.Point(193, 75)
        Me.checkBroadcastSrc6.Name = "checkBroadcastSrc6"
        Me.checkBroadcastSrc6.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc6.TabIndex = 18
        Me.checkBroadcastSrc6.Text = "Src6"
        Me.checkBroadcastSrc6.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc5
        '
        Me.checkBroadcastSrc5.AutoSize = True
        Me.checkBroadcastSrc5.Checked = True
        Me.checkBroadcastSrc5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc5.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc5.Location = New System.Drawing.Point(141, 75)
        Me.checkBroadcastSrc5.Name = "checkBroadcastSrc5"
        Me.checkBroadcastSrc5.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc5.TabIndex = 19
        Me.checkBroadcastSrc5.Text = "Src5"
        Me.checkBroadcastSrc5.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc4
        '
        Me.checkBroadcastSrc4.AutoSize = True
        Me.checkBroadcastSrc4.Checked = True
        Me.checkBroadcastSrc4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc4.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc4.Location = New System.Drawing.Point(297, 56)
        Me.checkBroadcastSrc4.Name = "checkBroadcastSrc4"
        Me.checkBroadcastSrc4.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc4.TabIndex = 17
        Me.checkBroadcastSrc4.Text = "Src4"
        Me.checkBroadcastSrc4.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc3
        '
        Me.checkBroadcastSrc3.AutoSize = True
        Me.checkBroadcastSrc3.Checked = True
        Me.checkBroadcastSrc3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc3.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc3.Location = New System.Drawing.Point(245, 56)
        Me.checkBroadcastSrc3.Name = "checkBroadcastSrc3"
        Me.checkBroadcastSrc3.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc3.TabIndex = 17
        Me.checkBroadcastSrc3.Text = "Src3"
        Me.checkBroadcastSrc3.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc2
        '
        Me.checkBroadcastSrc2.AutoSize = True
        Me.checkBroadcastSrc2.Checked = True
        Me.checkBroadcastSrc2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc2.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc2.Location = New System.Drawing.Point(193, 56)
        Me.checkBroadcastSrc2.Name = "checkBroadcastSrc2"
        Me.checkBroadcastSrc2.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc2.TabIndex = 17
        Me.checkBroadcastSrc2.Text = "Src2"
        Me.checkBroadcastSrc2.UseVisualStyleBackColor = True
        '
        'checkBroadcastSrc1
        '
        Me.checkBroadcastSrc1.AutoSize = True
        Me.checkBroadcastSrc1.Checked = True
        Me.checkBroadcastSrc1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBroadcastSrc1.ForeColor = System.Drawing.Color.Black
        Me.checkBroadcastSrc1.Location = New System.Drawing.Point(141, 56)
        Me.checkBroadcastSrc1.Name = "checkBroadcastSrc1"
        Me.checkBroadcastSrc1.Size = New System.Drawing.Size(51, 19)
        Me.checkBroadcastSrc1.TabIndex = 17
        Me.checkBroadcastSrc1.Text = "Src1"
        Me.checkBroadcastSrc1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(13, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 15)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Broadcast Enable"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(247, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 15)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Tx Bundle"
        '
        'numTxCobranetBundle
        '
        Me.numTxCobranetBundle.Location = New System.Drawing.Point(312, 22)
        Me.numTxCobranetBundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTxCobranetBundle.Name = "numTxCobranetBundle"
        Me.numTxCobranetBundle.Size = New System.Drawing.Size(50, 21)
        Me.numTxCobranetBundle.TabIndex = 0
        Me.numTxCobranetBundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTxCobranetBundle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.textCurrentZone)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.listBackups)
        Me.GroupBox2.Controls.Add(Me.checkIsBackupCh)
        Me.GroupBox2.Controls.Add(Me.listOutputs)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox2.Location = New System.Drawing.Point(28, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 412)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Backup Channels"
        '
        'textCurrentZone
        '
        Me.textCurrentZone.ForeColor = System.Drawing.Color.DimGray
        Me.textCurrentZone.Location = New System.Drawing.Point(232, 25)
        Me.textCurrentZone.Name = "textCurrentZone"
        Me.textCurrentZone.ReadOnly = True
        Me.textCurrentZone.Size = New System.Drawing.Size(34, 21)
        Me.textCurrentZone.TabIndex = 15
        Me.textCurrentZone.Text = "none"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(141, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Owner Zone =>"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(141, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Assigned Backup Ch"
        '
        'listBackups
        '
        Me.listBackups.FormattingEnabled = True
        Me.listBackups.ItemHeight = 15
        Me.listBackups.Items.AddRange(New Object() {"<none>"})
        Me.listBackups.Location = New System.Drawing.Point(141, 106)
        Me.listBackups.Name = "listBackups"
        Me.listBackups.Size = New System.Drawing.Size(119, 289)
        Me.listBackups.TabIndex = 12
        '
        'checkIsBackupCh
        '
        Me.checkIsBackupCh.AutoSize = True
        Me.checkIsBackupCh.ForeColor = System.Drawing.Color.Black
        Me.checkIsBackupCh.Location = New System.Drawing.Point(141, 56)
        Me.checkIsBackupCh.Name = "checkIsBackupCh"
        Me.checkIsBackupCh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.checkIsBackupCh.Size = New System.Drawing.Size(117, 19)
        Me.checkIsBackupCh.TabIndex = 11
        Me.checkIsBackupCh.Text = "<= .Is Backup Ch"
        Me.checkIsBackupCh.UseVisualStyleBackColor = True
        '
        'listOutputs
        '
        Me.listOutputs.FormattingEnabled = True
        Me.listOutputs.ItemHeight = 15
        Me.listOutputs.Location = New System.Drawing.Point(17, 46)
        Me.listOutputs.Name = "listOutputs"
        Me.listOutputs.Size = New System.Drawing.Size(107, 349)
        Me.listOutputs.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(14, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Device Channels"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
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
        Me.SplitContainerTop.Size = New System.Drawing.Size(1005, 561)
        Me.SplitContainerTop.SplitterDistance = 521
        Me.SplitContainerTop.TabIndex = 33
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 40
        '
        'colOutputZoneId
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOutputZoneId.DefaultCellStyle = DataGridViewCellStyle21
        Me.colOutputZoneId.HeaderText = "Zone"
        Me.colOutputZoneId.Name = "colOutputZoneId"
        Me.colOutputZoneId.ReadOnly = True
        Me.colOutputZoneId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOutputZoneId.Width = 45
        '
        'Column3
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column3.HeaderText = "Source"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 50
        '
        'colOutputGain
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOutputGain.DefaultCellStyle = DataGridViewCellStyle24
        Me.colOutputGain.HeaderText = "Outp Gain"
        Me.colOutputGain.MaxInputLength = 4
        Me.colOutputGain.Name = "colOutputGain"
        Me.colOutputGain.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOutputGain.Width = 70
        '
        'colOutputZoneGain
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOutputZoneGain.DefaultCellStyle = DataGridViewCellStyle25
        Me.colOutputZoneGain.HeaderText = "Zone Gain"
        Me.colOutputZoneGain.MaxInputLength = 4
        Me.colOutputZoneGain.Name = "colOutputZoneGain"
        Me.colOutputZoneGain.Width = 70
        '
        'colOutputTotalGain
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOutputTotalGain.DefaultCellStyle = DataGridViewCellStyle26
        Me.colOutputTotalGain.HeaderText = "Total Gain"
        Me.colOutputTotalGain.MaxInputLength = 4
        Me.colOutputTotalGain.Name = "colOutputTotalGain"
        Me.colOutputTotalGain.Width = 70
        '
        'DataGridViewCheckBoxColumn12
        '
        Me.DataGridViewCheckBoxColumn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn12.HeaderText = "Mute"
        Me.DataGridViewCheckBoxColumn12.Name = "DataGridViewCheckBoxColumn12"
        Me.DataGridViewCheckBoxColumn12.Width = 40
        '
        'DataGridViewCheckBoxColumn13
        '
        Me.DataGridViewCheckBoxColumn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn13.HeaderText = "Loud"
        Me.DataGridViewCheckBoxColumn13.Name = "DataGridViewCheckBoxColumn13"
        Me.DataGridViewCheckBoxColumn13.Width = 40
        '
        'DataGridViewCheckBoxColumn14
        '
        Me.DataGridViewCheckBoxColumn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn14.HeaderText = "Eq"
        Me.DataGridViewCheckBoxColumn14.Name = "DataGridViewCheckBoxColumn14"
        Me.DataGridViewCheckBoxColumn14.Width = 35
        '
        'Column2
        '
        Me.Column2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column2.HeaderText = "EMG"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 40
        '
        'Column4
        '
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column4.HeaderText = "FLT"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 40
        '
        'Column5
        '
        Me.Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column5.HeaderText = "Is Bkp"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 55
        '
        'Column15
        '
        Me.Column15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column15.HeaderText = "Bkp On"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 55
        '
        'Column16
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column16.HeaderText = "Bkp Ch"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 55
        '
        'Column6
        '
        Me.Column6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column6.HeaderText = "Bkp Err"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 55
        '
        'colOutputName
        '
        Me.colOutputName.HeaderText = "Name"
        Me.colOutputName.MaxInputLength = 32
        Me.colOutputName.Name = "colOutputName"
        Me.colOutputName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOutputName.Width = 120
        '
        'colOutputDesc
        '
        Me.colOutputDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colOutputDesc.HeaderText = "Description"
        Me.colOutputDesc.MaxInputLength = 64
        Me.colOutputDesc.Name = "colOutputDesc"
        Me.colOutputDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'formZoneManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1005, 583)
        Me.Controls.Add(Me.SplitContainerTop)
        Me.Controls.Add(Me.StatusStrip1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formZoneManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zone Manager"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageSources.ResumeLayout(False)
        Me.SplitContainerSources.Panel1.ResumeLayout(False)
        Me.SplitContainerSources.Panel1.PerformLayout()
        Me.SplitContainerSources.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSources, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSources.ResumeLayout(False)
        Me.PanelHiddenStats.ResumeLayout(False)
        Me.PanelHiddenStats.PerformLayout()
        CType(Me.dgHiddenSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSources, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOutputs.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgOutputs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageZones.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgZones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageZoneBuilder.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgZonesBuilder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupOutputAssignation.ResumeLayout(False)
        Me.GroupOutputAssignation.PerformLayout()
        CType(Me.dgOutputsBuilder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPageOthers.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgCobranetSources, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNewCobranetSource.ResumeLayout(False)
        Me.gbNewCobranetSource.PerformLayout()
        CType(Me.numCobranetSrcChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCobranetSrcBundle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numTxCobranetBundle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainerTop.Panel1.ResumeLayout(False)
        Me.SplitContainerTop.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
