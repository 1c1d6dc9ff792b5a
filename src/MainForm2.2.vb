Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Private Sub addMessage(ByRef cad As String)
        textMensajes.AppendText(System.DateTime.Now.ToLongTimeString() + ": " + cad)
        textMensajes.AppendText(Environment.NewLine)
    End Sub

    Private Sub SetLastActionTime()
        lastControlChangued = DateTime.Now
    End Sub

    ''' <summary>
    ''' Shows a secondary form inside Panel1, in place of the one shown before.
    ''' </summary>
    Private Sub LoadNewSecondaryForm(ByVal newForm As Form)
        If secForm IsNot Nothing Then secForm.Close()
        secForm = newForm
        newForm.TopLevel = False
        newForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        newForm.Dock = DockStyle.Fill
        Panel1.Controls.Add(newForm)
        newForm.Show()
    End Sub

End Class
