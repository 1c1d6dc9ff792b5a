' Lets the user view and edit one input channel's processing settings on a device object: mute,
' volume, linear gain, AVC or compressor, hard clip and a seven-band equalizer. Most control edits
' are not sent at once: handlers call AnnotateEvent, which queues a change code, and the timer
' sends one queued code per tick once 300 ms have passed without edits, reading the current
' control values at send time. Device events only raise UpdateScreen, and the timer reloads the
' controls through RefrescaPantalla when the queue is empty and no edit happened in the last 800
' ms. While that reload runs, RefrescandoPantalla makes every handler ignore the values it writes.
' Mute and the volume-limit labels call the device directly.
Option Explicit On

Public Class formInputConfig
    '---------------------------------------------------------------
    ' VARIABLES PARA GUARDAR EL ESTADO DEL CANAL    
    '---------------------------------------------------------------
    Private parentLoc As Point

    ''' <summary>
    ''' The location of the window that opens this one is kept and used in formLoad to place this
    ''' form. Iniciado is raised last, so every handler ignores the events fired while the controls
    ''' are built and first filled.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal channel As Byte, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        Me.channel = channel
        parentLoc = loc
        ControlesEQ = New ArrayList
        ' Each row lists one band's controls in a fixed order: filter type, gain, frequency, boost
        ' and Q/slope. RefrescaPantalla and SendPendingActions both read these positions 0 to 4,
        ' so reordering a row breaks both.
        ControlesEQ.Add(New ArrayList From {eqBar1_filterType, eqBar1_gain, eqBar1_freq, eqBar1_boost, eqBar1_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar2_filterType, eqBar2_gain, eqBar2_freq, eqBar2_boost, eqBar2_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar3_filterType, eqBar3_gain, eqBar3_freq, eqBar3_boost, eqBar3_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar4_filterType, eqBar4_gain, eqBar4_freq, eqBar4_boost, eqBar4_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar5_filterType, eqBar5_gain, eqBar5_freq, eqBar5_boost, eqBar5_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar6_filterType, eqBar6_gain, eqBar6_freq, eqBar6_boost, eqBar6_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar7_filterType, eqBar7_gain, eqBar7_freq, eqBar7_boost, eqBar7_QSlope})
        listPendingActions = New List(Of CONTROLS_CHANGED)
        ' The controls hold the unit's values before Iniciado, so the band 1 that showing the
        ' window queues is the unit's own.
        RefrescaPantalla()
        ' The unit's values are shown at the first tick, without waiting for a change event.
        UpdateScreen = True
        Iniciado = True
    End Sub
    ''' <summary>
    ''' Iniciado gates every handler; RefrescandoPantalla is true while RefrescaPantalla writes
    ''' device values into the controls, so those writes are not queued back as user edits.
    ''' </summary>
    Private Iniciado As Boolean
    Private RefrescandoPantalla As Boolean

    Private channel As Byte
    Private ControlesEQ As ArrayList

    Private WithEvents neo As MELDAREL.Device.NEO240EN
    ''' <summary>
    ''' Set by AnnotateEvent on every edit, even one already queued, so continuous dragging keeps
    ''' postponing both the send (300 ms) and the screen reload (800 ms).
    ''' </summary>
    Private lastControlChangued As Date
    Private UpdateScreen As Boolean
    Private Const myWaitDataOnDate = False

    ''' <summary>
    ''' Holds each change code once, in the order first edited; SendPendingActions removes from the
    ''' front.
    ''' </summary>
    Private listPendingActions As List(Of CONTROLS_CHANGED)
    Private Enum CONTROLS_CHANGED
        LinGain
        ChGain
        AVC
        HardClip
        EqEnable
        EqBar1
        EqBar2
        EqBar3
        EqBar4
        EqBar5
        EqBar6
        EqBar7
    End Enum

    Private Sub formLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form opens offset from its parent: a parent at (100, 100) places it at (120, 140).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub Salir() Handles btnBack.Click
        On Error Resume Next
        Me.Close()
        ControlesEQ = Nothing
        Me.Dispose()
    End Sub

    Private Sub form_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key code 27 is Escape, which closes the form the same way as the back button.
        If e.KeyCode = 27 Then
            Salir()
        End If
    End Sub

    Private Sub btnMuteON_Click(sender As System.Object, e As System.EventArgs) Handles btnMuteON.Click
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        ' Mute is sent immediately rather than queued; the button colours change only when the
        ' device data comes back and the screen is reloaded.
        neo.foSetMute(1, channel, True, False)
    End Sub
    Private Sub btnMuteOFF_Click(sender As System.Object, e As System.EventArgs) Handles btnMuteOFF.Click
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        neo.foSetMute(1, channel, False, False)
    End Sub
    Private Sub setVolume(sender As System.Object, e As System.EventArgs) Handles scrollGain.Scroll
        If Not Iniciado Then Exit Sub
        ' The label follows the scroll bar on every scroll event, even during a reload, while the
        ' send is still queued.
        labelVolume.Text = CStr(scrollGain.Value)
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.ChGain)
    End Sub
    Private Sub setEqEnable(sender As System.Object, e As System.EventArgs) Handles eqEnable.CheckedChanged
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.EqEnable)
    End Sub
    Private Sub setEqBar(sender As System.Object, e As System.EventArgs) Handles eqBar1_boost.Scroll, eqBar2_boost.Scroll, eqBar3_boost.Scroll, eqBar4_boost.Scroll, eqBar5_boost.Scroll, eqBar6_boost.Scroll, eqBar7_boost.Scroll, eqBar1_filterType.SelectedIndexChanged, eqBar2_filterType.SelectedIndexChanged, eqBar3_filterType.SelectedIndexChanged, eqBar4_filterType.SelectedIndexChanged, eqBar5_filterType.SelectedIndexChanged, eqBar6_filterType.SelectedIndexChanged, eqBar7_filterType.SelectedIndexChanged, eqBar6_QSlope.ValueChanged, eqBar1_QSlope.ValueChanged, eqBar7_QSlope.ValueChanged, eqBar5_QSlope.ValueChanged, eqBar4_QSlope.ValueChanged, eqBar3_QSlope.ValueChanged, eqBar2_QSlope.ValueChanged, eqBar1_gain.ValueChanged, eqBar2_gain.ValueChanged, eqBar3_gain.ValueChanged, eqBar4_gain.ValueChanged, eqBar5_gain.ValueChanged, eqBar6_gain.ValueChanged, eqBar7_gain.ValueChanged, eqBar1_freq.ValueChanged, eqBar2_freq.ValueChanged, eqBar3_freq.ValueChanged, eqBar4_freq.ValueChanged, eqBar5_freq.ValueChanged, eqBar6_freq.ValueChanged, eqBar7_freq.ValueChanged, eqBar1_filterType.VisibleChanged, eqBar1_boost.VisibleChanged
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        ' SABER QUE CONTROL SE HA CAMBIADO
        For i As Byte = 0 To 6
            ' The sender is matched against each band's row to find which of the seven bands
            ' changed; the first matching row wins, and a sender found in no row queues nothing.
            If ControlesEQ(i).Contains(sender) Then
                Select Case i
                    Case 0
                        AnnotateEvent(CONTROLS_CHANGED.EqBar1)
                    Case 1
                        AnnotateEvent(CONTROLS_CHANGED.EqBar2)
                    Case 2
                        AnnotateEvent(CONTROLS_CHANGED.EqBar3)
                    Case 3
                        AnnotateEvent(CONTROLS_CHANGED.EqBar4)
                    Case 4
                        AnnotateEvent(CONTROLS_CHANGED.EqBar5)
                    Case 5
                        AnnotateEvent(CONTROLS_CHANGED.EqBar6)
                    Case 6
                        AnnotateEvent(CONTROLS_CHANGED.EqBar7)
                End Select
                Exit For
            End If
        Next
    End Sub
    Private Sub setAVC(sender As System.Object, e As System.EventArgs) Handles checkAVCEnable.CheckedChanged, numAVCFreezeLvl.ValueChanged, numAVCOutputLvl.ValueChanged, numAVCMaxGain.ValueChanged, numAVCMaxAtt.ValueChanged, numDecayRate.ValueChanged, checkCompressorEnable.CheckedChanged
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.AVC)
    End Sub
    Private Sub setHardClip(sender As System.Object, e As System.EventArgs) Handles numHardClipLOW.ValueChanged, numHardClipHI.ValueChanged
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        ' Keeps HI at or above LOW by moving the control the user did not edit. For example, with
        ' LOW at 5, lowering HI to 2 sets HI back to 5. That assignment fires this handler again,
        ' but the values are then equal and the code is already queued, so no extra work is done.
        If (sender.Equals(numHardClipHI)) Then
            If (numHardClipHI.Value < numHardClipLOW.Value) Then numHardClipHI.Value = numHardClipLOW.Value
        Else
            If (numHardClipHI.Value < numHardClipLOW.Value) Then numHardClipLOW.Value = numHardClipHI.Value
        End If
        AnnotateEvent(CONTROLS_CHANGED.HardClip)
    End Sub
    Private Sub numLinearGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numLinearGain.ValueChanged
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.LinGain)
    End Sub
    Private Sub setVolumeMax(sender As System.Object, e As System.EventArgs) Handles labelVolumeMax.Click
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        ' The label clicks send the limit values 12 and -100 directly, bypassing the queue and the
        ' scroll bar.
        neo.foSetVolume(1, channel, 12, False)
    End Sub
    Private Sub setVolumeMin(sender As System.Object, e As System.EventArgs) Handles labelVolumeMin.Click
        If Not Iniciado Or RefrescandoPantalla Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        neo.foSetVolume(1, channel, -100, False)
    End Sub

    ''' <summary>
    ''' Only raises the flag; the actual reload waits for the timer, so device events never write to
    ''' the controls while the user is editing.
    ''' </summary>
    Public Sub EventDataOnDate() Handles neo.data_On_Date, neo.receive_Adau_Config_Data
        UpdateScreen = True
    End Sub
    Public Sub RefrescaPantalla()
        On Error GoTo L0
        On Error Resume Next
        Static refreshing As Boolean = False
        ' The static flag stops a nested call from starting a second reload while one is in
        ' progress.
        If refreshing Then Exit Sub
        refreshing = True

        RefrescandoPantalla = True
        ' BOTON MUTE ON
        With neo.NeoConfig
            ' Channel is numbered from 1, so channel 1 reads inProc(0).
            If (.adau.inProc(channel - 1).mute) Then
                btnMuteON.BackColor = Color.LightGreen
                btnMuteOFF.BackColor = Color.Silver
            Else
                btnMuteON.BackColor = Color.Silver
                btnMuteOFF.BackColor = Color.LightGreen
            End If
        End With

        '  VOLUME
        scrollGain.Value = CInt(neo.NeoConfig.adau.inProc(channel - 1).vol)
        labelVolume.Text = neo.NeoConfig.adau.inProc(channel - 1).vol.ToString

        ' Punto linear gain
        numLinearGain.Value = CDec(neo.NeoConfig.adau.inProc(channel - 1).linGain)

        ' AVC/COMPRESOR
        checkCompressorEnable.Checked = neo.NeoConfig.adau.inProc(channel - 1).avc.enable
        ' Below firmware 120 the AVC controls are filled; the compressor checkbox is filled in all
        ' cases from the same avc.enable value.
        If (neo.NeoConfig.deviceInfo.etxFwVer < 120) Then
            ' AVC
            numDecayRate.Value = CDec(neo.NeoConfig.adau.inProc(channel - 1).avc.decayRate)
            numAVCFreezeLvl.Value = neo.NeoConfig.adau.inProc(channel - 1).avc.freezeLvl
            numAVCMaxAtt.Value = neo.NeoConfig.adau.inProc(channel - 1).avc.maxAtt
            numAVCMaxGain.Value = neo.NeoConfig.adau.inProc(channel - 1).avc.maxGain
            numAVCOutputLvl.Value = neo.NeoConfig.adau.inProc(channel - 1).avc.outputLvl
            checkAVCEnable.Checked = neo.NeoConfig.adau.inProc(channel - 1).avc.enable
        End If
        'HARD CLIP
        numHardClipHI.Value = CDec(neo.NeoConfig.adau.inProc(channel - 1).hardClip.hi)
        numHardClipLOW.Value = CDec(neo.NeoConfig.adau.inProc(channel - 1).hardClip.low)

        'EQUALIZADOR
        eqEnable.Checked = neo.NeoConfig.adau.inProc(channel - 1).eq_enable
        For i As Byte = 0 To 6
            ' ponemos los controles en su sitio
            If Not ControlesEQ(i)(0).DroppedDown Then
                Select Case neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).type
                    Case MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.peakingEQ
                        ControlesEQ(i)(0).SelectedIndex = 0
                    Case MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.lowShelf
                        ControlesEQ(i)(0).SelectedIndex = 1
                    Case MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.highShelf
                        ControlesEQ(i)(0).SelectedIndex = 2
                    Case Else
                        ' Any type other than the three listed shows as index 3.
                        ' SendPendingActions reads index 3 back as a disabled band.
                        ControlesEQ(i)(0).SelectedIndex = 3
                End Select
            End If
            ControlesEQ(i)(1).value = neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).gain
            ControlesEQ(i)(1).value = neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).gain
            ControlesEQ(i)(2).value = neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).freq
            ControlesEQ(i)(3).value = neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).boost
            ControlesEQ(i)(4).value = neo.NeoConfig.adau.inProc(channel - 1).eq_bar(i).Q_Slope
        Next

        eqEnable.Refresh()
        checkAVCEnable.Refresh()
        scrollGain.Refresh()
        Me.Refresh()
        refreshing = False
        RefrescandoPantalla = False
        Exit Sub
L0:
        Me.Refresh()
        refreshing = False
        RefrescandoPantalla = False
    End Sub

    Private Sub TimerRefresco_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRefresco.Tick
        On Error Resume Next

        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If RefrescandoPantalla Then Exit Sub

        ' Each group is enabled only while the device is connected and either the firmware value
        ' is below 122 or the extension flag is set.
        groupLinGain.Enabled = neo.Connected And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupVolume.Enabled = neo.Connected And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupCompressor.Enabled = neo.Connected And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupAVC.Enabled = neo.Connected And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupHardClip.Enabled = neo.Connected And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)

        '------------------------------------------------------
        ' La nueva regulacion de solo comprimes o hacer avc
        ' por del canal debido a restricciones en la DSP
        ' tenemos que ir apagando unos controles u otros
        '------------------------------------------------------
        If (neo.NeoConfig.deviceInfo.etxFwVer >= 120) Then
            groupCompressor.Visible = True
            groupAVC.Visible = False
        Else
            groupCompressor.Visible = False
            groupAVC.Visible = True
        End If

        ' Pending edits take priority over reloading, so device values can never overwrite edits
        ' that have not been sent yet. Only one queued action is sent per tick.
        If listPendingActions.Count > 0 Then
            Dim lap As TimeSpan = Date.Now - lastControlChangued
            If lap.TotalMilliseconds > 300 Then SendPendingActions()
        Else
            ' A reload needs the update flag, neo.OnDate(1234) to be true, and 800 ms since the
            ' last edit. Until all three hold, the flag stays raised and the check repeats on
            ' later ticks.
            If UpdateScreen And neo.OnDate(1234) Then
                Dim lap As TimeSpan = Date.Now - lastControlChangued
                If lap.TotalMilliseconds > 800 Then
                    RefrescaPantalla()
                    UpdateScreen = False
                End If
            End If
        End If
    End Sub
    Private Sub SendPendingActions()
        If Not Iniciado Or neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If listPendingActions Is Nothing Then listPendingActions = New List(Of CONTROLS_CHANGED)
        If listPendingActions.Count = 0 Then Exit Sub

        ' Only the oldest code is handled, and its values are read from the controls now, so
        ' several edits to the same setting produce one send with the latest value.
        Select Case listPendingActions(0)
            Case CONTROLS_CHANGED.ChGain
                neo.foSetVolume(1, channel, CSByte(scrollGain.Value), False)

            Case CONTROLS_CHANGED.EqBar1, CONTROLS_CHANGED.EqBar2, CONTROLS_CHANGED.EqBar3, CONTROLS_CHANGED.EqBar4, CONTROLS_CHANGED.EqBar5, CONTROLS_CHANGED.EqBar6, CONTROLS_CHANGED.EqBar7
                ' Converts the code to a 1-based band number: EqBar3 gives 2 + 1 = 3, whose
                ' controls are in ControlesEQ(2).
                Dim eqBar_id As Byte = listPendingActions(0) - CONTROLS_CHANGED.EqBar1 + 1 ' empezando en 1
                Dim enable As Boolean = True
                ' The names do not match the columns: freq1 holds the gain column, freq2 the
                ' frequency, boost1 the boost and boost2 the Q/slope column.
                Dim freq1 As Short = CShort(ControlesEQ(eqBar_id - 1)(1).Value)
                Dim freq2 As UShort = CUShort(ControlesEQ(eqBar_id - 1)(2).Value)
                Dim boost1 As Short = CShort(ControlesEQ(eqBar_id - 1)(3).Value)
                Dim boost2 As Decimal = CDec(ControlesEQ(eqBar_id - 1)(4).Value)
                Dim type As Byte
                Select Case ControlesEQ(eqBar_id - 1)(0).SelectedIndex
                    Case 0
                        type = MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.peakingEQ
                    Case 1
                        type = MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.lowShelf
                    Case 2
                        type = MELDAREL.Device.NEO240EN.BAR_EQ_TYPE.highShelf
                    Case Else
                        ' Index 3 sends the band with enable False and type left at its default of
                        ' zero.
                        enable = False
                End Select
                neo.foSetEqBar(1, channel, eqBar_id, enable, type, CUInt(freq2), freq1, boost1, CSng(boost2), False)
            Case CONTROLS_CHANGED.EqEnable
                neo.foSetEqEnable(1, channel, eqEnable.Checked, False)
            Case CONTROLS_CHANGED.HardClip
                neo.foSetHardClip(1, channel, CSng(numHardClipHI.Value), CSng(numHardClipLOW.Value), False)
            Case CONTROLS_CHANGED.LinGain
                neo.foSetLinearGain(1, channel, CSng(numLinearGain.Value), False)
            Case CONTROLS_CHANGED.AVC
                If (neo.NeoConfig.deviceInfo.etxFwVer < 120) Then
                    neo.foSetAVC(1, channel, checkAVCEnable.Checked, CSng(numDecayRate.Value), CSByte(numAVCMaxAtt.Value), CSByte(numAVCMaxGain.Value), CSByte(numAVCOutputLvl.Value), CSByte(numAVCFreezeLvl.Value), False)
                Else
                    ' In compressor mode only the enable flag is meaningful; the AVC parameters
                    ' are sent as zero.
                    neo.foSetAVC(1, channel, checkCompressorEnable.Checked, 0, 0, 0, 0, 0, False)
                End If
        End Select
        ' The code is removed only after its send call returns. If the device is disconnected, the
        ' early exits leave the queue untouched, so the action is retried on a later tick.
        listPendingActions.Remove(listPendingActions(0))
    End Sub

    Private Sub AnnotateEvent(ByVal code As CONTROLS_CHANGED)
        lastControlChangued = Date.Now
        ' A repeated code is not queued again, but the timestamp above is still refreshed.
        If listPendingActions.Contains(code) Then Exit Sub
        listPendingActions.Add(code)
    End Sub

    Property parentLocation As Point
        Set(value As Point)
            parentLoc = value
        End Set
        Get
            ' Assigning to the property name inside Get sets the value that Get returns.
            parentLocation = parentLoc
        End Get
    End Property

End Class
