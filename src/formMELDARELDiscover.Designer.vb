<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMELDARELDiscover
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "formMELDARELDiscover"
        Me.ResumeLayout(False)
    End Sub

End Class
