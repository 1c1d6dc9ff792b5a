<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formFirmwareUpdate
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
        Me.textFirmName = New System.Windows.Forms.TextBox()
        Me.btnSendFirmware = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnBrowseFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxFrontal = New System.Windows.Forms.GroupBox()
        Me.btnDeletePIC = New System.Windows.Forms.Button()
        Me.btnReadFilePIC = New System.Windows.Forms.Button()
        Me.btnSendFilePIC = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnDeleteETX = New System.Windows.Forms.Button()
        Me.btnReadFileETX = New System.Windows.Forms.Button()
        Me.btnSendFileETX = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFwUpdateDontSend = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labelInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.panelTransferStatus = New System.Windows.Forms.Panel()
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.GroupBoxFrontal.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.panelTransferStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'textFirmName
        '
        Me.textFirmName.AllowDrop = True
        Me.textFirmName.Location = New System.Drawing.Point(51, 30)
        Me.textFirmName.Name = "textFirmName"
        Me.textFirmName.Size = New System.Drawing.Size(333, 20)
        Me.textFirmName.TabIndex = 3
        '
        'btnSendFirmware
        '
        Me.btnSendFirmware.AllowDrop = True
        Me.btnSendFirmware.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendFirmware.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnSendFirmware.Location = New System.Drawing.Point(15, 24)
        Me.btnSendFirmware.Name = "btnSendFirmware"
        Me.btnSendFirmware.Size = New System.Drawing.Size(140, 21)
        Me.btnSendFirmware.TabIndex = 4
        Me.btnSendFirmware.Text = "Send Firmware"
        Me.btnSendFirmware.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "File Path / File Name"
        '
        'btnAbort
        '
        Me.btnAbort.Location = New System.Drawing.Point(23, 9)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(122, 20)
        Me.btnAbort.TabIndex = 9
        Me.btnAbort.Text = "Abort"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(122, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 12
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.Location = New System.Drawing.Point(382, 30)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(28, 21)
        Me.btnBrowseFile.TabIndex = 11
        Me.btnBrowseFile.Text = "..."
        Me.btnBrowseFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        '
        'GroupBoxFrontal
        '
        Me.GroupBoxFrontal.Controls.Add(Me.btnDeletePIC)
        Me.GroupBoxFrontal.Controls.Add(Me.btnReadFilePIC)
        Me.GroupBoxFrontal.Controls.Add(Me.btnSendFilePIC)
        Me.GroupBoxFrontal.Location = New System.Drawing.Point(244, 68)
        Me.GroupBoxFrontal.Name = "GroupBoxFrontal"
        Me.GroupBoxFrontal.Size = New System.Drawing.Size(166, 111)
        Me.GroupBoxFrontal.TabIndex = 13
        Me.GroupBoxFrontal.TabStop = False
        Me.GroupBoxFrontal.Text = "Frontal [PIC32]"
        '
        'btnDeletePIC
        '
        Me.btnDeletePIC.ForeColor = System.Drawing.Color.Red
        Me.btnDeletePIC.Location = New System.Drawing.Point(13, 73)
        Me.btnDeletePIC.Name = "btnDeletePIC"
        Me.btnDeletePIC.Size = New System.Drawing.Size(140, 21)
        Me.btnDeletePIC.TabIndex = 8
        Me.btnDeletePIC.Text = "Delete File"
        Me.btnDeletePIC.UseVisualStyleBackColor = True
        '
        'btnReadFilePIC
        '
        Me.btnReadFilePIC.Location = New System.Drawing.Point(13, 46)
        Me.btnReadFilePIC.Name = "btnReadFilePIC"
        Me.btnReadFilePIC.Size = New System.Drawing.Size(140, 21)
        Me.btnReadFilePIC.TabIndex = 6
        Me.btnReadFilePIC.Text = "Read File"
        Me.btnReadFilePIC.UseVisualStyleBackColor = True
        '
        'btnSendFilePIC
        '
        Me.btnSendFilePIC.Location = New System.Drawing.Point(13, 19)
        Me.btnSendFilePIC.Name = "btnSendFilePIC"
        Me.btnSendFilePIC.Size = New System.Drawing.Size(140, 21)
        Me.btnSendFilePIC.TabIndex = 5
        Me.btnSendFilePIC.Text = "Send File"
        Me.btnSendFilePIC.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnDeleteETX)
        Me.GroupBox3.Controls.Add(Me.btnReadFileETX)
        Me.GroupBox3.Controls.Add(Me.btnSendFileETX)
        Me.GroupBox3.Location = New System.Drawing.Point(51, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(166, 111)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ETX [ColdFire]"
        '
        'btnDeleteETX
        '
        Me.btnDeleteETX.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteETX.Location = New System.Drawing.Point(13, 73)
        Me.btnDeleteETX.Name = "btnDeleteETX"
        Me.btnDeleteETX.Size = New System.Drawing.Size(140, 21)
        Me.btnDeleteETX.TabIndex = 7
        Me.btnDeleteETX.Text = "Delete File"
        Me.btnDeleteETX.UseVisualStyleBackColor = True
        '
        'btnReadFileETX
        '
        Me.btnReadFileETX.Location = New System.Drawing.Point(13, 46)
        Me.btnReadFileETX.Name = "btnReadFileETX"
        Me.btnReadFileETX.Size = New System.Drawing.Size(140, 21)
        Me.btnReadFileETX.TabIndex = 6
        Me.btnReadFileETX.Text = "Read File"
        Me.btnReadFileETX.UseVisualStyleBackColor = True
        '
        'btnSendFileETX
        '
        Me.btnSendFileETX.Location = New System.Drawing.Point(13, 19)
        Me.btnSendFileETX.Name = "btnSendFileETX"
        Me.btnSendFileETX.Size = New System.Drawing.Size(140, 21)
        Me.btnSendFileETX.TabIndex = 5
        Me.btnSendFileETX.Text = "Send File"
        Me.btnSendFileETX.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Red
        Me.btnBack.Location = New System.Drawing.Point(336, 304)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 27)
        Me.btnBack.TabIndex = 29
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Location = New System.Drawing.Point(23, 43)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(122, 13)
        Me.LabelTime.TabIndex = 30
        Me.LabelTime.Text = "RX Elapsed Time: 00:00"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFwUpdateDontSend)
        Me.GroupBox2.Controls.Add(Me.btnSendFirmware)
        Me.GroupBox2.Location = New System.Drawing.Point(51, 197)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(359, 64)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Firmware Update"
        '
        'btnFwUpdateDontSend
        '
        Me.btnFwUpdateDontSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFwUpdateDontSend.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnFwUpdateDontSend.Location = New System.Drawing.Point(193, 24)
        Me.btnFwUpdateDontSend.Name = "btnFwUpdateDontSend"
        Me.btnFwUpdateDontSend.Size = New System.Drawing.Size(140, 21)
        Me.btnFwUpdateDontSend.TabIndex = 6
        Me.btnFwUpdateDontSend.Text = "Use existing file"
        Me.btnFwUpdateDontSend.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Silver
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 384)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(466, 22)
        Me.StatusStrip1.TabIndex = 32
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelInfo
        '
        Me.labelInfo.Name = "labelInfo"
        Me.labelInfo.Size = New System.Drawing.Size(121, 17)
        Me.labelInfo.Text = "ToolStripStatusLabel1"
        Me.labelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelTransferStatus
        '
        Me.panelTransferStatus.Controls.Add(Me.btnAbort)
        Me.panelTransferStatus.Controls.Add(Me.LabelFileName)
        Me.panelTransferStatus.Controls.Add(Me.LabelTime)
        Me.panelTransferStatus.Controls.Add(Me.ProgressBar1)
        Me.panelTransferStatus.Location = New System.Drawing.Point(31, 279)
        Me.panelTransferStatus.Name = "panelTransferStatus"
        Me.panelTransferStatus.Size = New System.Drawing.Size(174, 92)
        Me.panelTransferStatus.TabIndex = 33
        Me.panelTransferStatus.Visible = False
        '
        'LabelFileName
        '
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.Location = New System.Drawing.Point(23, 62)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(122, 13)
        Me.LabelFileName.TabIndex = 30
        Me.LabelFileName.Text = "RX Elapsed Time: 00:00"
        '
        'formFirmwareUpdate
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(466, 406)
        Me.Controls.Add(Me.panelTransferStatus)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxFrontal)
        Me.Controls.Add(Me.btnBrowseFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.textFirmName)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formFirmwareUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Transfer"
        Me.GroupBoxFrontal.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.panelTransferStatus.ResumeLayout(False)
        Me.panelTransferStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textFirmName As System.Windows.Forms.TextBox
    Friend WithEvents btnSendFirmware As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBoxFrontal As System.Windows.Forms.GroupBox
    Friend WithEvents btnReadFilePIC As System.Windows.Forms.Button
    Friend WithEvents btnSendFilePIC As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReadFileETX As System.Windows.Forms.Button
    Friend WithEvents btnSendFileETX As System.Windows.Forms.Button
    Friend WithEvents btnDeletePIC As System.Windows.Forms.Button
    Friend WithEvents btnDeleteETX As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFwUpdateDontSend As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents panelTransferStatus As System.Windows.Forms.Panel
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
End Class
