' A settings dialog for a device's priority input that mirrors the device's current values into
' its controls on a timer and sends user edits back to the device. The constructor builds the
' ordered list of eight source radio buttons and starts the refresh timer only when a device is
' given. Each tick clears Automatico while writing device values into the controls, so the change
' handlers this triggers send nothing. The handlers send only when both Iniciado and Automatico
' are true.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Net.Sockets


Public Class formPrioInConfig

    Private neo As MELDAREL.Device.NEO240EN
    Private parentLoc As System.Drawing.Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' The list order, Input1 through Input8, is what the source handler uses to turn the
        ' clicked button into a source number.
        prioTxSources = New ArrayList From {rbPrioNetTX_Input1, rbPrioNetTX_Input2, rbPrioNetTX_Input3, rbPrioNetTX_Input4, rbPrioNetTX_Input5, rbPrioNetTX_Input6, rbPrioNetTX_Input7, rbPrioNetTX_Input8}
        Iniciado = True
        If Not neo Is Nothing Then TimerRefresco.Start()
    End Sub
    Private Iniciado As Boolean
    Private Automatico As Boolean

    Dim prioTxSources As ArrayList


    Private Sub formLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the form 20 pixels right and 40 down from the caller's point, e.g. (100,100)
        ' gives (120,140).
        Me.Location = System.Drawing.Point.Add(parentLoc, New System.Drawing.Size(20, 40))

        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub setPrioInConfig(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLinearGain.ValueChanged, scrollGainInput.Scroll
        ' Static keeps the flag across calls, so this handler cannot re-enter itself while it
        ' updates the label and sends.
        Static bLocked As Boolean

        If Not Iniciado Or bLocked Or Not Automatico Then Exit Sub

        bLocked = True
        labelVolume.Text = scrollGainInput.Value.ToString
        ' Both values are sent together, whichever control changed, and the scroll value must fit
        ' in -128..127 or CSByte throws.
        neo.foSetPrioInConfig(CSng(numLinearGain.Value), CSByte(scrollGainInput.Value), False)

        bLocked = False
    End Sub


    Private Sub rbPrioNetTX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPrioNetTX_Input8.CheckedChanged, rbPrioNetTX_Input7.CheckedChanged, rbPrioNetTX_Input6.CheckedChanged, rbPrioNetTX_Input5.CheckedChanged, rbPrioNetTX_Input4.CheckedChanged, rbPrioNetTX_Input3.CheckedChanged, rbPrioNetTX_Input2.CheckedChanged, rbPrioNetTX_Input1.CheckedChanged

        ' Unchecking a button also raises CheckedChanged, so only the newly checked button gets
        ' past this test.
        If Not sender.Checked Or Not Iniciado Or Not Automatico Then Exit Sub

        ' Position plus one, e.g. rbPrioNetTX_Input3 sits at position 2 and sends 3.
        Dim idx As SByte = CType(prioTxSources.IndexOf(sender) + 1, SByte)
        neo.foSetPrionetTXSource(CByte(idx), False)

    End Sub

    Private Sub checkPrioActivate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkPrioActivate.CheckedChanged

        ' Si el formulario no ha sido iniciado o no estamos en modo automatico
        ' no es posible enviar cambios
        If Not Iniciado Or Not Automatico Then Exit Sub

        neo.foSetPrioInActivate(checkPrioActivate.Checked, False)

    End Sub

    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick

        ' Until the device reports its ADAU data as current, the tick leaves every control as it
        ' is.
        If Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.ADAU) Then Exit Sub

        ' With this false, the handlers fired by the assignments below return without sending
        ' anything back.
        Automatico = False

        ' Values outside 0..7 leave the current selection unchanged.
        Select Case neo.NeoConfig.adau.prioNetTxSource
            Case 0
                rbPrioNetTX_Input1.Checked = True
            Case 1
                rbPrioNetTX_Input2.Checked = True
            Case 2
                rbPrioNetTX_Input3.Checked = True
            Case 3
                rbPrioNetTX_Input4.Checked = True
            Case 4
                rbPrioNetTX_Input5.Checked = True
            Case 5
                rbPrioNetTX_Input6.Checked = True
            Case 6
                rbPrioNetTX_Input7.Checked = True
            Case 7
                rbPrioNetTX_Input8.Checked = True
        End Select

        checkPrioActivate.Checked = neo.NeoConfig.adau.prioActive

        ' A value outside a control's Minimum..Maximum makes these assignments throw.
        numLinearGain.Value = neo.NeoConfig.adau.prioIn.linearGain
        scrollGainInput.Value = neo.NeoConfig.adau.prioIn.volume_dB
        labelVolume.Text = neo.NeoConfig.adau.prioIn.volume_dB.ToString

        checkPrioActivate.Refresh()
        rbPrioNetTX_Input1.Refresh()
        rbPrioNetTX_Input2.Refresh()
        rbPrioNetTX_Input3.Refresh()
        rbPrioNetTX_Input4.Refresh()
        rbPrioNetTX_Input5.Refresh()
        rbPrioNetTX_Input6.Refresh()
        rbPrioNetTX_Input7.Refresh()
        rbPrioNetTX_Input8.Refresh()
        scrollGainInput.Refresh()
        Me.Refresh()


        ' Sending is turned back on only after every control holds the device's values.
        Automatico = True
    End Sub

End Class
