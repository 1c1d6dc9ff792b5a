''' <summary>
''' A dialog that mirrors a device's monitor-output settings and sends user edits back to it. A
''' timer started in the constructor copies tone, frequency, volume, soft-clip and mute from
''' neo.NeoConfig into the controls when the device reports version D data. setMonitorOut sends
''' every control's value together, but only while Automatico is set, so the timer's own updates are
''' not echoed back.
''' </summary>
Public Class formMonitorConfig
    Dim neo As MELDAREL.Device.NEO240EN
    Dim parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        Iniciado = True
        TimerRefresco.Start()
    End Sub
    ''' <summary>
    ''' Automatico stays False until the first tick finishes, so edits made before then are never
    ''' sent.
    ''' </summary>
    Dim Iniciado, Automatico As Boolean

    Private Sub formLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    'Todas las configuraciones de SALIDA se actualizan desde esta rutina
    Private Sub setMonitorOut(sender As System.Object, e As System.EventArgs) Handles rbToneOn.CheckedChanged, _
            rbToneOFF.CheckedChanged, scrollGainInput.Scroll, numToneFreq.ValueChanged, numSoftClip.ValueChanged, _
            checkMute.CheckedChanged
        ' This static flag blocks re-entry if sending the values raises another control event.
        Static Recursivo As Boolean
        On Error Resume Next
        ' The label is set before the guards, so it follows the scrollbar even during timer
        ' refreshes.
        labelVolume.Text = scrollGainInput.Value.ToString

        If Not Iniciado Or Recursivo Or Not Automatico Then Exit Sub
        Recursivo = True

        neo.foSetMonitorOut(rbToneOn.Checked, numToneFreq.Value, scrollGainInput.Value, checkMute.Checked, numSoftClip.Value, False)
        Recursivo = False
    End Sub

    Private Sub TimerRefresco_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRefresco.Tick
        ' An error such as an out-of-range control value skips only that line, so Automatico is
        ' still set back to True.
        On Error Resume Next
        Automatico = False
        If neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.NEO_VERSION_D) Then
            rbToneOn.Checked = neo.NeoConfig.adau.monitorOut.toneEnabled
            rbToneOFF.Checked = Not neo.NeoConfig.adau.monitorOut.toneEnabled
            scrollGainInput.Value = neo.NeoConfig.adau.monitorOut.volume_dB
            labelVolume.Text = neo.NeoConfig.adau.monitorOut.volume_dB.ToString
            
            numToneFreq.Value = neo.NeoConfig.adau.monitorOut.toneFreq
            numSoftClip.Value = neo.NeoConfig.adau.monitorOut.softClip
            checkMute.Checked = neo.NeoConfig.adau.monitorOut.mute
        End If

        Automatico = True
        rbToneOFF.Refresh()
        rbToneOn.Refresh()
        Me.Refresh()
    End Sub

End Class
