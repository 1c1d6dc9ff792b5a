<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMELDARELDiscover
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.labelFrom = New System.Windows.Forms.Label()
        Me.textFrom = New System.Windows.Forms.TextBox()
        Me.labelTo = New System.Windows.Forms.Label()
        Me.textTo = New System.Windows.Forms.TextBox()
        Me.btnDiscover = New System.Windows.Forms.Button()
        Me.listDevices = New System.Windows.Forms.ListBox()
        Me.labelStatus = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'labelFrom
        '
        Me.labelFrom.AutoSize = True
        Me.labelFrom.Location = New System.Drawing.Point(12, 15)
        Me.labelFrom.Name = "labelFrom"
        Me.labelFrom.Text = "From IP"
        '
        'textFrom
        '
        Me.textFrom.Location = New System.Drawing.Point(62, 12)
        Me.textFrom.Name = "textFrom"
        Me.textFrom.Size = New System.Drawing.Size(97, 20)
        Me.textFrom.TabIndex = 0
        Me.textFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelTo
        '
        Me.labelTo.AutoSize = True
        Me.labelTo.Location = New System.Drawing.Point(170, 15)
        Me.labelTo.Name = "labelTo"
        Me.labelTo.Text = "To IP"
        '
        'textTo
        '
        Me.textTo.Location = New System.Drawing.Point(210, 12)
        Me.textTo.Name = "textTo"
        Me.textTo.Size = New System.Drawing.Size(97, 20)
        Me.textTo.TabIndex = 1
        Me.textTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDiscover
        '
        Me.btnDiscover.Location = New System.Drawing.Point(318, 10)
        Me.btnDiscover.Name = "btnDiscover"
        Me.btnDiscover.Size = New System.Drawing.Size(75, 23)
        Me.btnDiscover.TabIndex = 2
        Me.btnDiscover.Text = "Discover"
        Me.btnDiscover.UseVisualStyleBackColor = True
        '
        'listDevices
        '
        Me.listDevices.Location = New System.Drawing.Point(12, 42)
        Me.listDevices.Name = "listDevices"
        Me.listDevices.Size = New System.Drawing.Size(381, 186)
        Me.listDevices.TabIndex = 3
        '
        'labelStatus
        '
        Me.labelStatus.AutoSize = True
        Me.labelStatus.Location = New System.Drawing.Point(12, 236)
        Me.labelStatus.Name = "labelStatus"
        Me.labelStatus.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'formMELDARELDiscover
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 260)
        Me.Controls.Add(Me.labelFrom)
        Me.Controls.Add(Me.textFrom)
        Me.Controls.Add(Me.labelTo)
        Me.Controls.Add(Me.textTo)
        Me.Controls.Add(Me.btnDiscover)
        Me.Controls.Add(Me.listDevices)
        Me.Controls.Add(Me.labelStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formMELDARELDiscover"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MELDAREL Discover Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents labelFrom As System.Windows.Forms.Label
    Friend WithEvents textFrom As System.Windows.Forms.TextBox
    Friend WithEvents labelTo As System.Windows.Forms.Label
    Friend WithEvents textTo As System.Windows.Forms.TextBox
    Friend WithEvents btnDiscover As System.Windows.Forms.Button
    Friend WithEvents listDevices As System.Windows.Forms.ListBox
    Friend WithEvents labelStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
