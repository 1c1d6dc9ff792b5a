''' <summary>
''' Shows and edits the device's record-output settings: whether the priority input or the matrix
''' signal is routed, and the gain. A timer runs only when a device is given, and it copies the
''' device's configuration into the controls. When the user changes a control, setRecordOut sends
''' the new values to the device. Automatico is cleared while the timer writes the controls, so the
''' change events this raises are not sent back to the device.
''' </summary>
Public Class formRecordConfig

    Private neo As MELDAREL.Device.NEO240EN
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        Iniciado = True
        If Not neo Is Nothing Then TimerRefresco.Start()
    End Sub
    Private Iniciado As Boolean
    Private Automatico As Boolean

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens offset from the caller's point, e.g. (100,100) gives (120,140).
        Me.Location = Point.Add(Me.parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub setRecordOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrollGainInput.Scroll, rbMatrixSignalRouted.CheckedChanged, rbPrioInRouted.CheckedChanged
        Static ToWork As Boolean = False
        ' Automatico starts False, so nothing is sent before the first refresh; ToWork blocks
        ' re-entry while a send is running.
        If Not Me.Iniciado Or ToWork Or Not Automatico Then Exit Sub
        ToWork = True
        labelVolume.Text = scrollGainInput.Value.ToString()
        neo.foSetRecordOut(rbPrioInRouted.Checked, CSByte(scrollGainInput.Value), False)
        ToWork = False
    End Sub

    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick
        ' The controls are only updated when the device reports its ADAU data as current.
        If Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.ADAU) Then Exit Sub
        Automatico = False
        rbPrioInRouted.Checked = neo.NeoConfig.adau.recordOut.routed
        rbMatrixSignalRouted.Checked = Not neo.NeoConfig.adau.recordOut.routed
        scrollGainInput.Value = neo.NeoConfig.adau.recordOut.volume_dB
        labelVolume.Text = neo.NeoConfig.adau.recordOut.volume_dB.ToString()
        Me.scrollGainInput.Refresh()
        Me.rbMatrixSignalRouted.Refresh()
        Me.rbPrioInRouted.Refresh()
        Me.Refresh()
        Automatico = True
    End Sub
End Class
