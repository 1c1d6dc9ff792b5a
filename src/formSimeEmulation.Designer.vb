<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSimeEmulation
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxPrio = New System.Windows.Forms.ComboBox()
        Me.numSourceChannel = New System.Windows.Forms.NumericUpDown()
        Me.numSimeId = New System.Windows.Forms.NumericUpDown()
        Me.numSourceBundle = New System.Windows.Forms.NumericUpDown()
        Me.checkPermanent = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn1dBUp = New System.Windows.Forms.Button()
        Me.btn1dBDown = New System.Windows.Forms.Button()
        Me.btnUnroute = New System.Windows.Forms.Button()
        Me.btnRouteNeoSource = New System.Windows.Forms.Button()
        Me.btnRouteSimeSource = New System.Windows.Forms.Button()
        Me.numNeoSource = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgZones = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStripFlexDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelEMG = New System.Windows.Forms.Label()
        Me.LabelFLT = New System.Windows.Forms.Label()
        Me.LabelLINK = New System.Windows.Forms.Label()
        Me.LabelDIS = New System.Windows.Forms.Label()
        Me.textEvents = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelOnDate = New System.Windows.Forms.Label()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label2 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label4 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label3 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label5 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numSourceChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSimeId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSourceBundle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numNeoSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgZones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripFlexDevices.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(29, 48)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(77, 13)
        Label1.TabIndex = 6
        Label1.Text = "Source Bundle"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(23, 141)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(62, 13)
        Label2.TabIndex = 6
        Label2.Text = "Source Prio"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(30, 22)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(76, 13)
        Label4.TabIndex = 6
        Label4.Text = "SIME Identifier"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(23, 74)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(83, 13)
        Label3.TabIndex = 6
        Label3.Text = "Source Channel"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(17, 159)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(96, 13)
        Label5.TabIndex = 6
        Label5.Text = "NEO Local Source"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(790, 520)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 28
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBoxPrio)
        Me.GroupBox4.Controls.Add(Label2)
        Me.GroupBox4.Controls.Add(Label4)
        Me.GroupBox4.Controls.Add(Label3)
        Me.GroupBox4.Controls.Add(Label1)
        Me.GroupBox4.Controls.Add(Me.numSourceChannel)
        Me.GroupBox4.Controls.Add(Me.numSimeId)
        Me.GroupBox4.Controls.Add(Me.numSourceBundle)
        Me.GroupBox4.Controls.Add(Me.checkPermanent)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 335)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(204, 212)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sime Source Configuration"
        '
        'ComboBoxPrio
        '
        Me.ComboBoxPrio.FormattingEnabled = True
        Me.ComboBoxPrio.Items.AddRange(New Object() {"Zero", "PA", "PA+", "MSG", "MSG+", "ACSI", "ACSI+", "PTT", "PTT+"})
        Me.ComboBoxPrio.Location = New System.Drawing.Point(26, 156)
        Me.ComboBoxPrio.Name = "ComboBoxPrio"
        Me.ComboBoxPrio.Size = New System.Drawing.Size(89, 21)
        Me.ComboBoxPrio.TabIndex = 7
        '
        'numSourceChannel
        '
        Me.numSourceChannel.Location = New System.Drawing.Point(110, 72)
        Me.numSourceChannel.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numSourceChannel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSourceChannel.Name = "numSourceChannel"
        Me.numSourceChannel.Size = New System.Drawing.Size(71, 20)
        Me.numSourceChannel.TabIndex = 4
        Me.numSourceChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSourceChannel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numSimeId
        '
        Me.numSimeId.Location = New System.Drawing.Point(110, 20)
        Me.numSimeId.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numSimeId.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSimeId.Name = "numSimeId"
        Me.numSimeId.Size = New System.Drawing.Size(71, 20)
        Me.numSimeId.TabIndex = 3
        Me.numSimeId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSimeId.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numSourceBundle
        '
        Me.numSourceBundle.Location = New System.Drawing.Point(110, 46)
        Me.numSourceBundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numSourceBundle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSourceBundle.Name = "numSourceBundle"
        Me.numSourceBundle.Size = New System.Drawing.Size(71, 20)
        Me.numSourceBundle.TabIndex = 3
        Me.numSourceBundle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSourceBundle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'checkPermanent
        '
        Me.checkPermanent.AutoSize = True
        Me.checkPermanent.Checked = True
        Me.checkPermanent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkPermanent.Location = New System.Drawing.Point(26, 106)
        Me.checkPermanent.Name = "checkPermanent"
        Me.checkPermanent.Size = New System.Drawing.Size(114, 17)
        Me.checkPermanent.TabIndex = 1
        Me.checkPermanent.Text = "Permanent Source"
        Me.checkPermanent.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn1dBUp)
        Me.GroupBox1.Controls.Add(Me.btn1dBDown)
        Me.GroupBox1.Controls.Add(Me.btnUnroute)
        Me.GroupBox1.Controls.Add(Me.btnRouteNeoSource)
        Me.GroupBox1.Controls.Add(Me.btnRouteSimeSource)
        Me.GroupBox1.Controls.Add(Label5)
        Me.GroupBox1.Controls.Add(Me.numNeoSource)
        Me.GroupBox1.Location = New System.Drawing.Point(225, 335)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(203, 212)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Actions"
        '
        'btn1dBUp
        '
        Me.btn1dBUp.Location = New System.Drawing.Point(102, 38)
        Me.btn1dBUp.Name = "btn1dBUp"
        Me.btn1dBUp.Size = New System.Drawing.Size(75, 23)
        Me.btn1dBUp.TabIndex = 36
        Me.btn1dBUp.Text = "+1dB"
        Me.btn1dBUp.UseVisualStyleBackColor = True
        '
        'btn1dBDown
        '
        Me.btn1dBDown.Location = New System.Drawing.Point(27, 38)
        Me.btn1dBDown.Name = "btn1dBDown"
        Me.btn1dBDown.Size = New System.Drawing.Size(75, 23)
        Me.btn1dBDown.TabIndex = 35
        Me.btn1dBDown.Text = "-1dB"
        Me.btn1dBDown.UseVisualStyleBackColor = True
        '
        'btnUnroute
        '
        Me.btnUnroute.Location = New System.Drawing.Point(27, 102)
        Me.btnUnroute.Name = "btnUnroute"
        Me.btnUnroute.Size = New System.Drawing.Size(150, 23)
        Me.btnUnroute.TabIndex = 34
        Me.btnUnroute.Text = "Clear Route"
        Me.btnUnroute.UseVisualStyleBackColor = True
        '
        'btnRouteNeoSource
        '
        Me.btnRouteNeoSource.Location = New System.Drawing.Point(27, 182)
        Me.btnRouteNeoSource.Name = "btnRouteNeoSource"
        Me.btnRouteNeoSource.Size = New System.Drawing.Size(150, 23)
        Me.btnRouteNeoSource.TabIndex = 34
        Me.btnRouteNeoSource.Text = "Route NEO Local Source"
        Me.btnRouteNeoSource.UseVisualStyleBackColor = True
        '
        'btnRouteSimeSource
        '
        Me.btnRouteSimeSource.Location = New System.Drawing.Point(27, 74)
        Me.btnRouteSimeSource.Name = "btnRouteSimeSource"
        Me.btnRouteSimeSource.Size = New System.Drawing.Size(150, 23)
        Me.btnRouteSimeSource.TabIndex = 34
        Me.btnRouteSimeSource.Text = "Route Sime Source"
        Me.btnRouteSimeSource.UseVisualStyleBackColor = True
        '
        'numNeoSource
        '
        Me.numNeoSource.Location = New System.Drawing.Point(119, 156)
        Me.numNeoSource.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numNeoSource.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNeoSource.Name = "numNeoSource"
        Me.numNeoSource.Size = New System.Drawing.Size(58, 20)
        Me.numNeoSource.TabIndex = 4
        Me.numNeoSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNeoSource.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgZones)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(852, 304)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zones Info"
        '
        'dgZones
        '
        Me.dgZones.AllowUserToAddRows = False
        Me.dgZones.AllowUserToDeleteRows = False
        Me.dgZones.AllowUserToResizeColumns = False
        Me.dgZones.AllowUserToResizeRows = False
        Me.dgZones.BackgroundColor = System.Drawing.Color.Silver
        Me.dgZones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgZones.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgZones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgZones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column5, Me.Column2, Me.Column3, Me.Column6, Me.Column7, Me.Column8, Me.Column11, Me.Column9, Me.Column10})
        Me.dgZones.ContextMenuStrip = Me.ContextMenuStripFlexDevices
        Me.dgZones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgZones.EnableHeadersVisualStyles = False
        Me.dgZones.Location = New System.Drawing.Point(3, 16)
        Me.dgZones.Name = "dgZones"
        Me.dgZones.RowHeadersVisible = False
        Me.dgZones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgZones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgZones.Size = New System.Drawing.Size(846, 285)
        Me.dgZones.StandardTab = True
        Me.dgZones.TabIndex = 0
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Zone ID"
        Me.Column1.MaxInputLength = 10
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column4.HeaderText = "Volume"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column5.HeaderText = "Mute"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "Source ID (local)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "Source ID (Sime)"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        '
        'Column6
        '
        Me.Column6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column6.HeaderText = "DIS"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column7.HeaderText = "FLT"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column8.HeaderText = "EMG"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 45
        '
        'Column11
        '
        Me.Column11.HeaderText = "Vum"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "Name"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column10.HeaderText = "Description"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'ContextMenuStripFlexDevices
        '
        Me.ContextMenuStripFlexDevices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem})
        Me.ContextMenuStripFlexDevices.Name = "ContextMenuStripFlexDevices"
        Me.ContextMenuStripFlexDevices.Size = New System.Drawing.Size(123, 26)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'LabelEMG
        '
        Me.LabelEMG.AutoSize = True
        Me.LabelEMG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEMG.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelEMG.Location = New System.Drawing.Point(710, 7)
        Me.LabelEMG.Name = "LabelEMG"
        Me.LabelEMG.Size = New System.Drawing.Size(38, 15)
        Me.LabelEMG.TabIndex = 35
        Me.LabelEMG.Text = "EMG"
        '
        'LabelFLT
        '
        Me.LabelFLT.AutoSize = True
        Me.LabelFLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFLT.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelFLT.Location = New System.Drawing.Point(673, 7)
        Me.LabelFLT.Name = "LabelFLT"
        Me.LabelFLT.Size = New System.Drawing.Size(31, 15)
        Me.LabelFLT.TabIndex = 35
        Me.LabelFLT.Text = "FLT"
        '
        'LabelLINK
        '
        Me.LabelLINK.AutoSize = True
        Me.LabelLINK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLINK.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelLINK.Location = New System.Drawing.Point(786, 7)
        Me.LabelLINK.Name = "LabelLINK"
        Me.LabelLINK.Size = New System.Drawing.Size(38, 15)
        Me.LabelLINK.TabIndex = 35
        Me.LabelLINK.Text = "LINK"
        '
        'LabelDIS
        '
        Me.LabelDIS.AutoSize = True
        Me.LabelDIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDIS.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelDIS.Location = New System.Drawing.Point(637, 7)
        Me.LabelDIS.Name = "LabelDIS"
        Me.LabelDIS.Size = New System.Drawing.Size(30, 15)
        Me.LabelDIS.TabIndex = 35
        Me.LabelDIS.Text = "DIS"
        '
        'textEvents
        '
        Me.textEvents.BackColor = System.Drawing.Color.White
        Me.textEvents.Location = New System.Drawing.Point(15, 36)
        Me.textEvents.Multiline = True
        Me.textEvents.Name = "textEvents"
        Me.textEvents.ReadOnly = True
        Me.textEvents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textEvents.Size = New System.Drawing.Size(248, 114)
        Me.textEvents.TabIndex = 37
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.textEvents)
        Me.GroupBox3.Location = New System.Drawing.Point(434, 336)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(282, 211)
        Me.GroupBox3.TabIndex = 38
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Events Log"
        '
        'LabelOnDate
        '
        Me.LabelOnDate.AutoSize = True
        Me.LabelOnDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOnDate.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelOnDate.Location = New System.Drawing.Point(831, 7)
        Me.LabelOnDate.Name = "LabelOnDate"
        Me.LabelOnDate.Size = New System.Drawing.Size(27, 15)
        Me.LabelOnDate.TabIndex = 35
        Me.LabelOnDate.Text = "o'd"
        '
        'formSimeEmulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(881, 559)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LabelDIS)
        Me.Controls.Add(Me.LabelFLT)
        Me.Controls.Add(Me.LabelOnDate)
        Me.Controls.Add(Me.LabelLINK)
        Me.Controls.Add(Me.LabelEMG)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnBack)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSimeEmulation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sime Control Emulation"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numSourceChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSimeId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSourceBundle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numNeoSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgZones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripFlexDevices.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents numSourceChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSimeId As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSourceBundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUnroute As System.Windows.Forms.Button
    Friend WithEvents btnRouteSimeSource As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgZones As System.Windows.Forms.DataGridView
    Friend WithEvents LabelEMG As System.Windows.Forms.Label
    Friend WithEvents LabelFLT As System.Windows.Forms.Label
    Friend WithEvents LabelLINK As System.Windows.Forms.Label
    Friend WithEvents LabelDIS As System.Windows.Forms.Label
    Friend WithEvents textEvents As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents checkPermanent As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxPrio As System.Windows.Forms.ComboBox
    Friend WithEvents btnRouteNeoSource As System.Windows.Forms.Button
    Friend WithEvents numNeoSource As System.Windows.Forms.NumericUpDown
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn1dBUp As System.Windows.Forms.Button
    Friend WithEvents btn1dBDown As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripFlexDevices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelOnDate As System.Windows.Forms.Label
End Class
