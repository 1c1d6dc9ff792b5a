<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formEtxCommSinglePort
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.checkEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.checkMemberPortMCU = New System.Windows.Forms.CheckBox()
        Me.checkMemberPortA = New System.Windows.Forms.CheckBox()
        Me.checkMemberPortB = New System.Windows.Forms.CheckBox()
        Me.checkMemberPortDSP = New System.Windows.Forms.CheckBox()
        Me.checkMemberPortX = New System.Windows.Forms.CheckBox()
        Me.comboVLAN = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbDoNothing = New System.Windows.Forms.RadioButton()
        Me.rbRemove = New System.Windows.Forms.RadioButton()
        Me.rbInsert = New System.Windows.Forms.RadioButton()
        Me.checkFilter = New System.Windows.Forms.CheckBox()
        Me.checkDiscardNonPVID = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxTop = New System.Windows.Forms.GroupBox()
        Me.labelLink = New System.Windows.Forms.Label()
        Me.PanelItemsContainer = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxTop.SuspendLayout()
        Me.PanelItemsContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Default VLAN ID"
        '
        'checkEnabled
        '
        Me.checkEnabled.AutoSize = True
        Me.checkEnabled.ForeColor = System.Drawing.Color.Black
        Me.checkEnabled.Location = New System.Drawing.Point(18, 23)
        Me.checkEnabled.Name = "checkEnabled"
        Me.checkEnabled.Size = New System.Drawing.Size(65, 17)
        Me.checkEnabled.TabIndex = 5
        Me.checkEnabled.Text = "Enabled"
        Me.checkEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.checkMemberPortMCU)
        Me.GroupBox4.Controls.Add(Me.checkMemberPortA)
        Me.GroupBox4.Controls.Add(Me.checkMemberPortB)
        Me.GroupBox4.Controls.Add(Me.checkMemberPortDSP)
        Me.GroupBox4.Controls.Add(Me.checkMemberPortX)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(106, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(386, 46)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Membership"
        '
        'checkMemberPortMCU
        '
        Me.checkMemberPortMCU.AutoSize = True
        Me.checkMemberPortMCU.BackColor = System.Drawing.Color.Transparent
        Me.checkMemberPortMCU.Location = New System.Drawing.Point(239, 20)
        Me.checkMemberPortMCU.Name = "checkMemberPortMCU"
        Me.checkMemberPortMCU.Size = New System.Drawing.Size(50, 17)
        Me.checkMemberPortMCU.TabIndex = 3
        Me.checkMemberPortMCU.Text = "MCU"
        Me.checkMemberPortMCU.UseVisualStyleBackColor = False
        '
        'checkMemberPortA
        '
        Me.checkMemberPortA.AutoSize = True
        Me.checkMemberPortA.BackColor = System.Drawing.Color.Transparent
        Me.checkMemberPortA.Location = New System.Drawing.Point(11, 20)
        Me.checkMemberPortA.Name = "checkMemberPortA"
        Me.checkMemberPortA.Size = New System.Drawing.Size(66, 17)
        Me.checkMemberPortA.TabIndex = 0
        Me.checkMemberPortA.Text = "PORT A"
        Me.checkMemberPortA.UseVisualStyleBackColor = False
        '
        'checkMemberPortB
        '
        Me.checkMemberPortB.AutoSize = True
        Me.checkMemberPortB.BackColor = System.Drawing.Color.Transparent
        Me.checkMemberPortB.Location = New System.Drawing.Point(87, 20)
        Me.checkMemberPortB.Name = "checkMemberPortB"
        Me.checkMemberPortB.Size = New System.Drawing.Size(66, 17)
        Me.checkMemberPortB.TabIndex = 1
        Me.checkMemberPortB.Text = "PORT B"
        Me.checkMemberPortB.UseVisualStyleBackColor = False
        '
        'checkMemberPortDSP
        '
        Me.checkMemberPortDSP.AutoSize = True
        Me.checkMemberPortDSP.BackColor = System.Drawing.Color.Transparent
        Me.checkMemberPortDSP.Location = New System.Drawing.Point(299, 20)
        Me.checkMemberPortDSP.Name = "checkMemberPortDSP"
        Me.checkMemberPortDSP.Size = New System.Drawing.Size(48, 17)
        Me.checkMemberPortDSP.TabIndex = 4
        Me.checkMemberPortDSP.Text = "DSP"
        Me.checkMemberPortDSP.UseVisualStyleBackColor = False
        '
        'checkMemberPortX
        '
        Me.checkMemberPortX.AutoSize = True
        Me.checkMemberPortX.BackColor = System.Drawing.Color.Transparent
        Me.checkMemberPortX.Location = New System.Drawing.Point(163, 20)
        Me.checkMemberPortX.Name = "checkMemberPortX"
        Me.checkMemberPortX.Size = New System.Drawing.Size(66, 17)
        Me.checkMemberPortX.TabIndex = 2
        Me.checkMemberPortX.Text = "PORT X"
        Me.checkMemberPortX.UseVisualStyleBackColor = False
        '
        'comboVLAN
        '
        Me.comboVLAN.ForeColor = System.Drawing.Color.Black
        Me.comboVLAN.FormattingEnabled = True
        Me.comboVLAN.Location = New System.Drawing.Point(11, 73)
        Me.comboVLAN.Name = "comboVLAN"
        Me.comboVLAN.Size = New System.Drawing.Size(80, 21)
        Me.comboVLAN.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbDoNothing)
        Me.GroupBox5.Controls.Add(Me.rbRemove)
        Me.GroupBox5.Controls.Add(Me.rbInsert)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(106, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(209, 46)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Filtering"
        '
        'rbDoNothing
        '
        Me.rbDoNothing.AutoSize = True
        Me.rbDoNothing.BackColor = System.Drawing.Color.Transparent
        Me.rbDoNothing.Checked = True
        Me.rbDoNothing.Location = New System.Drawing.Point(127, 19)
        Me.rbDoNothing.Name = "rbDoNothing"
        Me.rbDoNothing.Size = New System.Drawing.Size(77, 17)
        Me.rbDoNothing.TabIndex = 2
        Me.rbDoNothing.TabStop = True
        Me.rbDoNothing.Text = "Do nothing"
        Me.rbDoNothing.UseVisualStyleBackColor = False
        '
        'rbRemove
        '
        Me.rbRemove.AutoSize = True
        Me.rbRemove.BackColor = System.Drawing.Color.Transparent
        Me.rbRemove.Location = New System.Drawing.Point(62, 19)
        Me.rbRemove.Name = "rbRemove"
        Me.rbRemove.Size = New System.Drawing.Size(65, 17)
        Me.rbRemove.TabIndex = 1
        Me.rbRemove.Text = "Remove"
        Me.rbRemove.UseVisualStyleBackColor = False
        '
        'rbInsert
        '
        Me.rbInsert.AutoSize = True
        Me.rbInsert.BackColor = System.Drawing.Color.Transparent
        Me.rbInsert.Location = New System.Drawing.Point(11, 19)
        Me.rbInsert.Name = "rbInsert"
        Me.rbInsert.Size = New System.Drawing.Size(51, 17)
        Me.rbInsert.TabIndex = 0
        Me.rbInsert.Text = "Insert"
        Me.rbInsert.UseVisualStyleBackColor = False
        '
        'checkFilter
        '
        Me.checkFilter.AutoSize = True
        Me.checkFilter.BackColor = System.Drawing.Color.Transparent
        Me.checkFilter.Location = New System.Drawing.Point(12, 20)
        Me.checkFilter.Name = "checkFilter"
        Me.checkFilter.Size = New System.Drawing.Size(48, 17)
        Me.checkFilter.TabIndex = 0
        Me.checkFilter.Text = "Filter"
        Me.checkFilter.UseVisualStyleBackColor = False
        '
        'checkDiscardNonPVID
        '
        Me.checkDiscardNonPVID.AutoSize = True
        Me.checkDiscardNonPVID.BackColor = System.Drawing.Color.Transparent
        Me.checkDiscardNonPVID.Location = New System.Drawing.Point(60, 20)
        Me.checkDiscardNonPVID.Name = "checkDiscardNonPVID"
        Me.checkDiscardNonPVID.Size = New System.Drawing.Size(111, 17)
        Me.checkDiscardNonPVID.TabIndex = 1
        Me.checkDiscardNonPVID.Text = "Discard non PVID"
        Me.checkDiscardNonPVID.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.checkDiscardNonPVID)
        Me.GroupBox1.Controls.Add(Me.checkFilter)
        Me.GroupBox1.Location = New System.Drawing.Point(321, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 46)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Packet Filtering"
        '
        'GroupBoxTop
        '
        Me.GroupBoxTop.BackColor = System.Drawing.Color.LightGray
        Me.GroupBoxTop.Controls.Add(Me.labelLink)
        Me.GroupBoxTop.Controls.Add(Me.PanelItemsContainer)
        Me.GroupBoxTop.Controls.Add(Me.Label2)
        Me.GroupBoxTop.ForeColor = System.Drawing.Color.Navy
        Me.GroupBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxTop.MinimumSize = New System.Drawing.Size(526, 130)
        Me.GroupBoxTop.Name = "GroupBoxTop"
        Me.GroupBoxTop.Size = New System.Drawing.Size(526, 130)
        Me.GroupBoxTop.TabIndex = 43
        Me.GroupBoxTop.TabStop = False
        Me.GroupBoxTop.Text = "PORT NAME"
        '
        'labelLink
        '
        Me.labelLink.BackColor = System.Drawing.Color.Transparent
        Me.labelLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLink.ForeColor = System.Drawing.Color.DarkRed
        Me.labelLink.Location = New System.Drawing.Point(456, -1)
        Me.labelLink.Name = "labelLink"
        Me.labelLink.Size = New System.Drawing.Size(70, 14)
        Me.labelLink.TabIndex = 44
        Me.labelLink.Text = "NO LINK"
        Me.labelLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelItemsContainer
        '
        Me.PanelItemsContainer.Controls.Add(Me.Label3)
        Me.PanelItemsContainer.Controls.Add(Me.checkEnabled)
        Me.PanelItemsContainer.Controls.Add(Me.GroupBox1)
        Me.PanelItemsContainer.Controls.Add(Me.GroupBox4)
        Me.PanelItemsContainer.Controls.Add(Me.comboVLAN)
        Me.PanelItemsContainer.Controls.Add(Me.GroupBox5)
        Me.PanelItemsContainer.ForeColor = System.Drawing.Color.Black
        Me.PanelItemsContainer.Location = New System.Drawing.Point(12, 15)
        Me.PanelItemsContainer.Name = "PanelItemsContainer"
        Me.PanelItemsContainer.Size = New System.Drawing.Size(501, 110)
        Me.PanelItemsContainer.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Default VLAN Id"
        '
        'formEtxCommSinglePort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(529, 134)
        Me.Controls.Add(Me.GroupBoxTop)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "formEtxCommSinglePort"
        Me.Text = "formEtxCommSinglePort"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxTop.ResumeLayout(False)
        Me.GroupBoxTop.PerformLayout()
        Me.PanelItemsContainer.ResumeLayout(False)
        Me.PanelItemsContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents checkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents checkMemberPortMCU As System.Windows.Forms.CheckBox
    Friend WithEvents checkMemberPortB As System.Windows.Forms.CheckBox
    Friend WithEvents checkMemberPortDSP As System.Windows.Forms.CheckBox
    Friend WithEvents checkMemberPortX As System.Windows.Forms.CheckBox
    Friend WithEvents comboVLAN As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents checkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents checkDiscardNonPVID As System.Windows.Forms.CheckBox
    Friend WithEvents checkMemberPortA As System.Windows.Forms.CheckBox
    Friend WithEvents rbDoNothing As System.Windows.Forms.RadioButton
    Friend WithEvents rbRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rbInsert As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents PanelItemsContainer As System.Windows.Forms.Panel
    Friend WithEvents labelLink As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
