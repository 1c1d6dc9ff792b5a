Imports MELDAREL.Device

Public Class MainFormTests

    <Fact>
    Public Sub ConnectShowsReadyAndTheUnitInfo()
        Ui.Run(Sub()
                   Dim form As New NEOAPP.MainForm
                   form.Show()
                   form.textIP.Text = Ui.UNIT_IP
                   form.btnConectar.PerformClick()
                   Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Ready"))
                   Assert.Equal("Disconnect", form.btnConectar.Text)
                   Assert.Contains("NEO240EN", form.textMensajes.Text)
               End Sub)
    End Sub

End Class
