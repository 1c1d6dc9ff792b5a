<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSupervisionConfig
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.labelOutput1 = New System.Windows.Forms.Label()
        Me.checkEnable1 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas1 = New System.Windows.Forms.CheckBox()
        Me.numZNominal1 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput2 = New System.Windows.Forms.Label()
        Me.checkEnable2 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas2 = New System.Windows.Forms.CheckBox()
        Me.numZNominal2 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput3 = New System.Windows.Forms.Label()
        Me.checkEnable3 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas3 = New System.Windows.Forms.CheckBox()
        Me.numZNominal3 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput4 = New System.Windows.Forms.Label()
        Me.checkEnable4 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas4 = New System.Windows.Forms.CheckBox()
        Me.numZNominal4 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput5 = New System.Windows.Forms.Label()
        Me.checkEnable5 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas5 = New System.Windows.Forms.CheckBox()
        Me.numZNominal5 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput6 = New System.Windows.Forms.Label()
        Me.checkEnable6 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas6 = New System.Windows.Forms.CheckBox()
        Me.numZNominal6 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput7 = New System.Windows.Forms.Label()
        Me.checkEnable7 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas7 = New System.Windows.Forms.CheckBox()
        Me.numZNominal7 = New System.Windows.Forms.NumericUpDown()
        Me.labelOutput8 = New System.Windows.Forms.Label()
        Me.checkEnable8 = New System.Windows.Forms.CheckBox()
        Me.checkZmeas8 = New System.Windows.Forms.CheckBox()
        Me.numZNominal8 = New System.Windows.Forms.NumericUpDown()
        Me.labelZNominal = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TimerRefresco = New System.Windows.Forms.Timer(Me.components)
        Me.btnBack = New System.Windows.Forms.Button()
        CType(Me.numZNominal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZNominal8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labelOutput1
        '
        Me.labelOutput1.AutoSize = True
        Me.labelOutput1.Location = New System.Drawing.Point(15, 48)
        Me.labelOutput1.Name = "labelOutput1"
        Me.labelOutput1.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput1.Text = "Output 1"
        '
        'checkEnable1
        '
        Me.checkEnable1.AutoSize = True
        Me.checkEnable1.Location = New System.Drawing.Point(80, 47)
        Me.checkEnable1.Name = "checkEnable1"
        Me.checkEnable1.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable1.TabIndex = 3
        Me.checkEnable1.Text = "Enable"
        Me.checkEnable1.UseVisualStyleBackColor = True
        '
        'checkZmeas1
        '
        Me.checkZmeas1.AutoSize = True
        Me.checkZmeas1.Location = New System.Drawing.Point(160, 47)
        Me.checkZmeas1.Name = "checkZmeas1"
        Me.checkZmeas1.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas1.TabIndex = 4
        Me.checkZmeas1.Text = "Line Z meas."
        Me.checkZmeas1.UseVisualStyleBackColor = True
        '
        'numZNominal1
        '
        Me.numZNominal1.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal1.DecimalPlaces = 1
        Me.numZNominal1.Location = New System.Drawing.Point(275, 45)
        Me.numZNominal1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal1.Name = "numZNominal1"
        Me.numZNominal1.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal1.TabIndex = 5
        Me.numZNominal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput2
        '
        Me.labelOutput2.AutoSize = True
        Me.labelOutput2.Location = New System.Drawing.Point(15, 74)
        Me.labelOutput2.Name = "labelOutput2"
        Me.labelOutput2.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput2.Text = "Output 2"
        '
        'checkEnable2
        '
        Me.checkEnable2.AutoSize = True
        Me.checkEnable2.Location = New System.Drawing.Point(80, 73)
        Me.checkEnable2.Name = "checkEnable2"
        Me.checkEnable2.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable2.TabIndex = 6
        Me.checkEnable2.Text = "Enable"
        Me.checkEnable2.UseVisualStyleBackColor = True
        '
        'checkZmeas2
        '
        Me.checkZmeas2.AutoSize = True
        Me.checkZmeas2.Location = New System.Drawing.Point(160, 73)
        Me.checkZmeas2.Name = "checkZmeas2"
        Me.checkZmeas2.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas2.TabIndex = 7
        Me.checkZmeas2.Text = "Line Z meas."
        Me.checkZmeas2.UseVisualStyleBackColor = True
        '
        'numZNominal2
        '
        Me.numZNominal2.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal2.DecimalPlaces = 1
        Me.numZNominal2.Location = New System.Drawing.Point(275, 71)
        Me.numZNominal2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal2.Name = "numZNominal2"
        Me.numZNominal2.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal2.TabIndex = 8
        Me.numZNominal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput3
        '
        Me.labelOutput3.AutoSize = True
        Me.labelOutput3.Location = New System.Drawing.Point(15, 100)
        Me.labelOutput3.Name = "labelOutput3"
        Me.labelOutput3.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput3.Text = "Output 3"
        '
        'checkEnable3
        '
        Me.checkEnable3.AutoSize = True
        Me.checkEnable3.Location = New System.Drawing.Point(80, 99)
        Me.checkEnable3.Name = "checkEnable3"
        Me.checkEnable3.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable3.TabIndex = 9
        Me.checkEnable3.Text = "Enable"
        Me.checkEnable3.UseVisualStyleBackColor = True
        '
        'checkZmeas3
        '
        Me.checkZmeas3.AutoSize = True
        Me.checkZmeas3.Location = New System.Drawing.Point(160, 99)
        Me.checkZmeas3.Name = "checkZmeas3"
        Me.checkZmeas3.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas3.TabIndex = 10
        Me.checkZmeas3.Text = "Line Z meas."
        Me.checkZmeas3.UseVisualStyleBackColor = True
        '
        'numZNominal3
        '
        Me.numZNominal3.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal3.DecimalPlaces = 1
        Me.numZNominal3.Location = New System.Drawing.Point(275, 97)
        Me.numZNominal3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal3.Name = "numZNominal3"
        Me.numZNominal3.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal3.TabIndex = 11
        Me.numZNominal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput4
        '
        Me.labelOutput4.AutoSize = True
        Me.labelOutput4.Location = New System.Drawing.Point(15, 126)
        Me.labelOutput4.Name = "labelOutput4"
        Me.labelOutput4.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput4.Text = "Output 4"
        '
        'checkEnable4
        '
        Me.checkEnable4.AutoSize = True
        Me.checkEnable4.Location = New System.Drawing.Point(80, 125)
        Me.checkEnable4.Name = "checkEnable4"
        Me.checkEnable4.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable4.TabIndex = 12
        Me.checkEnable4.Text = "Enable"
        Me.checkEnable4.UseVisualStyleBackColor = True
        '
        'checkZmeas4
        '
        Me.checkZmeas4.AutoSize = True
        Me.checkZmeas4.Location = New System.Drawing.Point(160, 125)
        Me.checkZmeas4.Name = "checkZmeas4"
        Me.checkZmeas4.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas4.TabIndex = 13
        Me.checkZmeas4.Text = "Line Z meas."
        Me.checkZmeas4.UseVisualStyleBackColor = True
        '
        'numZNominal4
        '
        Me.numZNominal4.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal4.DecimalPlaces = 1
        Me.numZNominal4.Location = New System.Drawing.Point(275, 123)
        Me.numZNominal4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal4.Name = "numZNominal4"
        Me.numZNominal4.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal4.TabIndex = 14
        Me.numZNominal4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput5
        '
        Me.labelOutput5.AutoSize = True
        Me.labelOutput5.Location = New System.Drawing.Point(15, 152)
        Me.labelOutput5.Name = "labelOutput5"
        Me.labelOutput5.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput5.Text = "Output 5"
        '
        'checkEnable5
        '
        Me.checkEnable5.AutoSize = True
        Me.checkEnable5.Location = New System.Drawing.Point(80, 151)
        Me.checkEnable5.Name = "checkEnable5"
        Me.checkEnable5.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable5.TabIndex = 15
        Me.checkEnable5.Text = "Enable"
        Me.checkEnable5.UseVisualStyleBackColor = True
        '
        'checkZmeas5
        '
        Me.checkZmeas5.AutoSize = True
        Me.checkZmeas5.Location = New System.Drawing.Point(160, 151)
        Me.checkZmeas5.Name = "checkZmeas5"
        Me.checkZmeas5.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas5.TabIndex = 16
        Me.checkZmeas5.Text = "Line Z meas."
        Me.checkZmeas5.UseVisualStyleBackColor = True
        '
        'numZNominal5
        '
        Me.numZNominal5.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal5.DecimalPlaces = 1
        Me.numZNominal5.Location = New System.Drawing.Point(275, 149)
        Me.numZNominal5.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal5.Name = "numZNominal5"
        Me.numZNominal5.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal5.TabIndex = 17
        Me.numZNominal5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput6
        '
        Me.labelOutput6.AutoSize = True
        Me.labelOutput6.Location = New System.Drawing.Point(15, 178)
        Me.labelOutput6.Name = "labelOutput6"
        Me.labelOutput6.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput6.Text = "Output 6"
        '
        'checkEnable6
        '
        Me.checkEnable6.AutoSize = True
        Me.checkEnable6.Location = New System.Drawing.Point(80, 177)
        Me.checkEnable6.Name = "checkEnable6"
        Me.checkEnable6.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable6.TabIndex = 18
        Me.checkEnable6.Text = "Enable"
        Me.checkEnable6.UseVisualStyleBackColor = True
        '
        'checkZmeas6
        '
        Me.checkZmeas6.AutoSize = True
        Me.checkZmeas6.Location = New System.Drawing.Point(160, 177)
        Me.checkZmeas6.Name = "checkZmeas6"
        Me.checkZmeas6.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas6.TabIndex = 19
        Me.checkZmeas6.Text = "Line Z meas."
        Me.checkZmeas6.UseVisualStyleBackColor = True
        '
        'numZNominal6
        '
        Me.numZNominal6.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal6.DecimalPlaces = 1
        Me.numZNominal6.Location = New System.Drawing.Point(275, 175)
        Me.numZNominal6.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal6.Name = "numZNominal6"
        Me.numZNominal6.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal6.TabIndex = 20
        Me.numZNominal6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput7
        '
        Me.labelOutput7.AutoSize = True
        Me.labelOutput7.Location = New System.Drawing.Point(15, 204)
        Me.labelOutput7.Name = "labelOutput7"
        Me.labelOutput7.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput7.Text = "Output 7"
        '
        'checkEnable7
        '
        Me.checkEnable7.AutoSize = True
        Me.checkEnable7.Location = New System.Drawing.Point(80, 203)
        Me.checkEnable7.Name = "checkEnable7"
        Me.checkEnable7.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable7.TabIndex = 21
        Me.checkEnable7.Text = "Enable"
        Me.checkEnable7.UseVisualStyleBackColor = True
        '
        'checkZmeas7
        '
        Me.checkZmeas7.AutoSize = True
        Me.checkZmeas7.Location = New System.Drawing.Point(160, 203)
        Me.checkZmeas7.Name = "checkZmeas7"
        Me.checkZmeas7.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas7.TabIndex = 22
        Me.checkZmeas7.Text = "Line Z meas."
        Me.checkZmeas7.UseVisualStyleBackColor = True
        '
        'numZNominal7
        '
        Me.numZNominal7.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal7.DecimalPlaces = 1
        Me.numZNominal7.Location = New System.Drawing.Point(275, 201)
        Me.numZNominal7.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal7.Name = "numZNominal7"
        Me.numZNominal7.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal7.TabIndex = 23
        Me.numZNominal7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelOutput8
        '
        Me.labelOutput8.AutoSize = True
        Me.labelOutput8.Location = New System.Drawing.Point(15, 230)
        Me.labelOutput8.Name = "labelOutput8"
        Me.labelOutput8.Size = New System.Drawing.Size(48, 13)
        Me.labelOutput8.Text = "Output 8"
        '
        'checkEnable8
        '
        Me.checkEnable8.AutoSize = True
        Me.checkEnable8.Location = New System.Drawing.Point(80, 229)
        Me.checkEnable8.Name = "checkEnable8"
        Me.checkEnable8.Size = New System.Drawing.Size(59, 17)
        Me.checkEnable8.TabIndex = 24
        Me.checkEnable8.Text = "Enable"
        Me.checkEnable8.UseVisualStyleBackColor = True
        '
        'checkZmeas8
        '
        Me.checkZmeas8.AutoSize = True
        Me.checkZmeas8.Location = New System.Drawing.Point(160, 229)
        Me.checkZmeas8.Name = "checkZmeas8"
        Me.checkZmeas8.Size = New System.Drawing.Size(95, 17)
        Me.checkZmeas8.TabIndex = 25
        Me.checkZmeas8.Text = "Line Z meas."
        Me.checkZmeas8.UseVisualStyleBackColor = True
        '
        'numZNominal8
        '
        Me.numZNominal8.BackColor = System.Drawing.SystemColors.Info
        Me.numZNominal8.DecimalPlaces = 1
        Me.numZNominal8.Location = New System.Drawing.Point(275, 227)
        Me.numZNominal8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numZNominal8.Name = "numZNominal8"
        Me.numZNominal8.Size = New System.Drawing.Size(70, 20)
        Me.numZNominal8.TabIndex = 26
        Me.numZNominal8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelZNominal
        '
        Me.labelZNominal.AutoSize = True
        Me.labelZNominal.Location = New System.Drawing.Point(262, 22)
        Me.labelZNominal.Name = "labelZNominal"
        Me.labelZNominal.Size = New System.Drawing.Size(95, 13)
        Me.labelZNominal.Text = "Z nominal [ohms]"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.labelZNominal)
        Me.GroupBox1.Controls.Add(Me.labelOutput1)
        Me.GroupBox1.Controls.Add(Me.checkEnable1)
        Me.GroupBox1.Controls.Add(Me.checkZmeas1)
        Me.GroupBox1.Controls.Add(Me.numZNominal1)
        Me.GroupBox1.Controls.Add(Me.labelOutput2)
        Me.GroupBox1.Controls.Add(Me.checkEnable2)
        Me.GroupBox1.Controls.Add(Me.checkZmeas2)
        Me.GroupBox1.Controls.Add(Me.numZNominal2)
        Me.GroupBox1.Controls.Add(Me.labelOutput3)
        Me.GroupBox1.Controls.Add(Me.checkEnable3)
        Me.GroupBox1.Controls.Add(Me.checkZmeas3)
        Me.GroupBox1.Controls.Add(Me.numZNominal3)
        Me.GroupBox1.Controls.Add(Me.labelOutput4)
        Me.GroupBox1.Controls.Add(Me.checkEnable4)
        Me.GroupBox1.Controls.Add(Me.checkZmeas4)
        Me.GroupBox1.Controls.Add(Me.numZNominal4)
        Me.GroupBox1.Controls.Add(Me.labelOutput5)
        Me.GroupBox1.Controls.Add(Me.checkEnable5)
        Me.GroupBox1.Controls.Add(Me.checkZmeas5)
        Me.GroupBox1.Controls.Add(Me.numZNominal5)
        Me.GroupBox1.Controls.Add(Me.labelOutput6)
        Me.GroupBox1.Controls.Add(Me.checkEnable6)
        Me.GroupBox1.Controls.Add(Me.checkZmeas6)
        Me.GroupBox1.Controls.Add(Me.numZNominal6)
        Me.GroupBox1.Controls.Add(Me.labelOutput7)
        Me.GroupBox1.Controls.Add(Me.checkEnable7)
        Me.GroupBox1.Controls.Add(Me.checkZmeas7)
        Me.GroupBox1.Controls.Add(Me.numZNominal7)
        Me.GroupBox1.Controls.Add(Me.labelOutput8)
        Me.GroupBox1.Controls.Add(Me.checkEnable8)
        Me.GroupBox1.Controls.Add(Me.checkZmeas8)
        Me.GroupBox1.Controls.Add(Me.numZNominal8)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 260)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Amplifier Supervision"
        '
        'TimerRefresco
        '
        Me.TimerRefresco.Enabled = True
        Me.TimerRefresco.Interval = 500
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(308, 282)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 30
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'formSupervisionConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(394, 321)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSupervisionConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Supervision Configuration"
        CType(Me.numZNominal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZNominal8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labelOutput1 As System.Windows.Forms.Label
    Friend WithEvents checkEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas1 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput2 As System.Windows.Forms.Label
    Friend WithEvents checkEnable2 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas2 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput3 As System.Windows.Forms.Label
    Friend WithEvents checkEnable3 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas3 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput4 As System.Windows.Forms.Label
    Friend WithEvents checkEnable4 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas4 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput5 As System.Windows.Forms.Label
    Friend WithEvents checkEnable5 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas5 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput6 As System.Windows.Forms.Label
    Friend WithEvents checkEnable6 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas6 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput7 As System.Windows.Forms.Label
    Friend WithEvents checkEnable7 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas7 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelOutput8 As System.Windows.Forms.Label
    Friend WithEvents checkEnable8 As System.Windows.Forms.CheckBox
    Friend WithEvents checkZmeas8 As System.Windows.Forms.CheckBox
    Friend WithEvents numZNominal8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelZNominal As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TimerRefresco As System.Windows.Forms.Timer
    Friend WithEvents btnBack As System.Windows.Forms.Button
End Class
