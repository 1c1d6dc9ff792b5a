<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formLogViewer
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
        Me.groupFile = New System.Windows.Forms.GroupBox()
        Me.btnReadFromFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnDIS = New System.Windows.Forms.Button()
        Me.btnFLT = New System.Windows.Forms.Button()
        Me.btnEMG = New System.Windows.Forms.Button()
        Me.groupEN54 = New System.Windows.Forms.GroupBox()
        Me.groupSystem = New System.Windows.Forms.GroupBox()
        Me.btnPA = New System.Windows.Forms.Button()
        Me.btnEMGbkp = New System.Windows.Forms.Button()
        Me.btnFLTbkp = New System.Windows.Forms.Button()
        Me.btnERR = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnClearAllLogs = New System.Windows.Forms.Button()
        Me.groupFile.SuspendLayout()
        Me.groupEN54.SuspendLayout()
        Me.groupSystem.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupFile
        '
        Me.groupFile.Controls.Add(Me.btnReadFromFile)
        Me.groupFile.Location = New System.Drawing.Point(24, 162)
        Me.groupFile.Name = "groupFile"
        Me.groupFile.Size = New System.Drawing.Size(184, 56)
        Me.groupFile.TabIndex = 336
        Me.groupFile.TabStop = False
        Me.groupFile.Text = "Read From File"
        '
        'btnReadFromFile
        '
        Me.btnReadFromFile.AllowDrop = True
        Me.btnReadFromFile.Location = New System.Drawing.Point(38, 19)
        Me.btnReadFromFile.Name = "btnReadFromFile"
        Me.btnReadFromFile.Size = New System.Drawing.Size(109, 23)
        Me.btnReadFromFile.TabIndex = 2
        Me.btnReadFromFile.Text = "Select File"
        Me.btnReadFromFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'btnDIS
        '
        Me.btnDIS.Location = New System.Drawing.Point(12, 82)
        Me.btnDIS.Name = "btnDIS"
        Me.btnDIS.Size = New System.Drawing.Size(65, 23)
        Me.btnDIS.TabIndex = 337
        Me.btnDIS.Text = "DIS"
        Me.btnDIS.UseVisualStyleBackColor = True
        '
        'btnFLT
        '
        Me.btnFLT.Location = New System.Drawing.Point(12, 53)
        Me.btnFLT.Name = "btnFLT"
        Me.btnFLT.Size = New System.Drawing.Size(65, 23)
        Me.btnFLT.TabIndex = 338
        Me.btnFLT.Text = "FLT"
        Me.btnFLT.UseVisualStyleBackColor = True
        '
        'btnEMG
        '
        Me.btnEMG.Location = New System.Drawing.Point(12, 24)
        Me.btnEMG.Name = "btnEMG"
        Me.btnEMG.Size = New System.Drawing.Size(65, 23)
        Me.btnEMG.TabIndex = 339
        Me.btnEMG.Text = "EMG"
        Me.btnEMG.UseVisualStyleBackColor = True
        '
        'groupEN54
        '
        Me.groupEN54.Controls.Add(Me.btnDIS)
        Me.groupEN54.Controls.Add(Me.btnEMG)
        Me.groupEN54.Controls.Add(Me.btnFLT)
        Me.groupEN54.Location = New System.Drawing.Point(24, 10)
        Me.groupEN54.Name = "groupEN54"
        Me.groupEN54.Size = New System.Drawing.Size(89, 146)
        Me.groupEN54.TabIndex = 340
        Me.groupEN54.TabStop = False
        Me.groupEN54.Text = "EN54 Logs"
        '
        'groupSystem
        '
        Me.groupSystem.Controls.Add(Me.btnPA)
        Me.groupSystem.Controls.Add(Me.btnEMGbkp)
        Me.groupSystem.Controls.Add(Me.btnFLTbkp)
        Me.groupSystem.Controls.Add(Me.btnERR)
        Me.groupSystem.Location = New System.Drawing.Point(119, 12)
        Me.groupSystem.Name = "groupSystem"
        Me.groupSystem.Size = New System.Drawing.Size(89, 144)
        Me.groupSystem.TabIndex = 341
        Me.groupSystem.TabStop = False
        Me.groupSystem.Text = "NEO System"
        '
        'btnPA
        '
        Me.btnPA.Location = New System.Drawing.Point(12, 109)
        Me.btnPA.Name = "btnPA"
        Me.btnPA.Size = New System.Drawing.Size(65, 23)
        Me.btnPA.TabIndex = 339
        Me.btnPA.Text = "PA"
        Me.btnPA.UseVisualStyleBackColor = True
        '
        'btnEMGbkp
        '
        Me.btnEMGbkp.Location = New System.Drawing.Point(12, 22)
        Me.btnEMGbkp.Name = "btnEMGbkp"
        Me.btnEMGbkp.Size = New System.Drawing.Size(65, 23)
        Me.btnEMGbkp.TabIndex = 337
        Me.btnEMGbkp.Text = "EMG_bkp"
        Me.btnEMGbkp.UseVisualStyleBackColor = True
        '
        'btnFLTbkp
        '
        Me.btnFLTbkp.Location = New System.Drawing.Point(12, 51)
        Me.btnFLTbkp.Name = "btnFLTbkp"
        Me.btnFLTbkp.Size = New System.Drawing.Size(65, 23)
        Me.btnFLTbkp.TabIndex = 337
        Me.btnFLTbkp.Text = "FLT_bkp"
        Me.btnFLTbkp.UseVisualStyleBackColor = True
        '
        'btnERR
        '
        Me.btnERR.Location = New System.Drawing.Point(12, 80)
        Me.btnERR.Name = "btnERR"
        Me.btnERR.Size = New System.Drawing.Size(65, 23)
        Me.btnERR.TabIndex = 338
        Me.btnERR.Text = "ERR"
        Me.btnERR.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(79, 247)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 342
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 287)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(232, 14)
        Me.ProgressBar1.TabIndex = 343
        Me.ProgressBar1.Visible = False
        '
        'btnClearAllLogs
        '
        Me.btnClearAllLogs.Location = New System.Drawing.Point(62, 181)
        Me.btnClearAllLogs.Name = "btnClearAllLogs"
        Me.btnClearAllLogs.Size = New System.Drawing.Size(109, 23)
        Me.btnClearAllLogs.TabIndex = 2
        Me.btnClearAllLogs.Text = "Clear ALL Logs"
        Me.btnClearAllLogs.UseVisualStyleBackColor = True
        '
        'formLogViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(232, 301)
        Me.Controls.Add(Me.groupFile)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.groupSystem)
        Me.Controls.Add(Me.groupEN54)
        Me.Controls.Add(Me.btnClearAllLogs)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formLogViewer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Log Reader"
        Me.groupFile.ResumeLayout(False)
        Me.groupEN54.ResumeLayout(False)
        Me.groupSystem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnReadFromFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnDIS As System.Windows.Forms.Button
    Friend WithEvents btnFLT As System.Windows.Forms.Button
    Friend WithEvents btnEMG As System.Windows.Forms.Button
    Friend WithEvents groupEN54 As System.Windows.Forms.GroupBox
    Friend WithEvents groupSystem As System.Windows.Forms.GroupBox
    Friend WithEvents btnFLTbkp As System.Windows.Forms.Button
    Friend WithEvents btnERR As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnPA As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnEMGbkp As System.Windows.Forms.Button
    Friend WithEvents btnClearAllLogs As System.Windows.Forms.Button
End Class
