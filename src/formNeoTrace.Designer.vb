<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formNeoTrace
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnBack = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgTraces = New System.Windows.Forms.DataGridView()
        Me.btnAddDevice = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnPing = New System.Windows.Forms.Button()
        Me.colTraceNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimestamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTraceIp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTraceText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgTraces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(751, 479)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 29
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 519)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(869, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(854, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgTraces)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 10, 2, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(795, 373)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Received Traces"
        '
        'dgTraces
        '
        Me.dgTraces.AllowUserToAddRows = False
        Me.dgTraces.AllowUserToDeleteRows = False
        Me.dgTraces.AllowUserToResizeRows = False
        Me.dgTraces.BackgroundColor = System.Drawing.Color.Silver
        Me.dgTraces.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgTraces.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgTraces.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTraces.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTraceNum, Me.colTimestamp, Me.colTraceIp, Me.colTraceText})
        Me.dgTraces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTraces.Location = New System.Drawing.Point(2, 23)
        Me.dgTraces.MultiSelect = False
        Me.dgTraces.Name = "dgTraces"
        Me.dgTraces.ReadOnly = True
        Me.dgTraces.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgTraces.RowHeadersVisible = False
        Me.dgTraces.Size = New System.Drawing.Size(791, 348)
        Me.dgTraces.TabIndex = 33
        '
        'btnAddDevice
        '
        Me.btnAddDevice.Enabled = False
        Me.btnAddDevice.Location = New System.Drawing.Point(751, 12)
        Me.btnAddDevice.Name = "btnAddDevice"
        Me.btnAddDevice.Size = New System.Drawing.Size(75, 23)
        Me.btnAddDevice.TabIndex = 35
        Me.btnAddDevice.Text = "Add Device"
        Me.btnAddDevice.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btnReset.ForeColor = System.Drawing.Color.Navy
        Me.btnReset.Location = New System.Drawing.Point(32, 457)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 35
        Me.btnReset.Text = "Clear table"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnPing
        '
        Me.btnPing.Location = New System.Drawing.Point(113, 457)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(75, 23)
        Me.btnPing.TabIndex = 35
        Me.btnPing.Text = "Ping"
        Me.btnPing.UseVisualStyleBackColor = True
        '
        'colTraceNum
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTraceNum.DefaultCellStyle = DataGridViewCellStyle1
        Me.colTraceNum.HeaderText = "Num"
        Me.colTraceNum.MaxInputLength = 10
        Me.colTraceNum.Name = "colTraceNum"
        Me.colTraceNum.ReadOnly = True
        Me.colTraceNum.Width = 60
        '
        'colTimestamp
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTimestamp.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTimestamp.HeaderText = "Timestamp"
        Me.colTimestamp.MaxInputLength = 60
        Me.colTimestamp.Name = "colTimestamp"
        Me.colTimestamp.ReadOnly = True
        Me.colTimestamp.Width = 120
        '
        'colTraceIp
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTraceIp.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTraceIp.HeaderText = "Device IP"
        Me.colTraceIp.MaxInputLength = 32
        Me.colTraceIp.Name = "colTraceIp"
        Me.colTraceIp.ReadOnly = True
        Me.colTraceIp.Width = 110
        '
        'colTraceText
        '
        Me.colTraceText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTraceText.HeaderText = "Trace"
        Me.colTraceText.MaxInputLength = 500
        Me.colTraceText.Name = "colTraceText"
        Me.colTraceText.ReadOnly = True
        '
        'formNeoTrace
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(869, 541)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnPing)
        Me.Controls.Add(Me.btnAddDevice)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnBack)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formNeoTrace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neo debug trace"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgTraces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgTraces As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddDevice As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnPing As System.Windows.Forms.Button
    Friend WithEvents colTraceNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimestamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTraceIp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTraceText As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
