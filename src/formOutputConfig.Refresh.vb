' Mirrors one output channel's processing settings from a connected Neo device into this form's
' controls, and sends the user's edits back to the device. Control handlers never talk to the
' device directly: they queue a CONTROLS_CHANGED code through AnnotateEvent. TimerRefresco_Tick
' later drains that queue, one entry per tick, through SendPendingActions once the controls have
' been idle for 300 ms. Device data notifications only set updateScreen, and the tick repaints
' through RefrescaPantalla when nothing is queued and the controls have been idle for a second.
' RefrescandoPantalla is raised while RefrescaPantalla writes the controls, so the change handlers
' that those writes trigger don't queue the device's own values back to it.
Partial Public Class formOutputConfig
    Inherits Form


    ''' <summary>
    ''' Shared by the three mixer scrollbars, so any one of them queues a single Mixer action, and
    ''' SendPendingActions then sends all three levels together.
    ''' </summary>
    Private Sub setMixer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scrollNoiseLevel.Scroll, scrollToneLevel.Scroll, scrollLineLevel.Scroll
        If Not Iniciado Then Exit Sub


        ' The labels are updated even while RefrescaPantalla is running, so they follow the
        ' scrollbars in both directions; only the queuing below is suppressed during a refresh.
        labelToneLevel.Text = scrollToneLevel.Value.ToString
        labelLineLevel.Text = scrollLineLevel.Value.ToString
        labelNoiseLevel.Text = scrollNoiseLevel.Value.ToString


        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.Mixer)
    End Sub

    ''' <summary>
    ''' Like the other handlers here, this only queues a code; the checkbox state is read later,
    ''' when SendPendingActions sends it.
    ''' </summary>
    Private Sub checkNoiseMute_CheckedChanged(sender As Object, e As EventArgs) Handles checkNoiseMute.CheckedChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.NoiseMute)
    End Sub

    Private Sub ComboNoiseType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboNoiseType.SelectedIndexChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.NoiseType)
    End Sub

    Private Sub numLinearGainOut_ValueChanged(sender As Object, e As EventArgs) Handles numLinearGainOut.ValueChanged
        'Cambiar Linear Gain Out
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        AnnotateEvent(CONTROLS_CHANGED.LinGainOut)
    End Sub

    ''' <summary>
    ''' Runs for both device notifications and does no drawing itself; the timer decides when the
    ''' flagged repaint is safe to do.
    ''' </summary>
    Public Sub EventoNeoOnDate() Handles neo.data_On_Date, neo.receive_Adau_Config_Data
        updateScreen = True
    End Sub



    ''' <summary>
    ''' Copies the device's stored values for the 1-based channel into every control of this form.
    ''' The channel indexes outProc as channel - 1.
    ''' </summary>
    Public Sub RefrescaPantalla()

        ' Any exception, for example a device value outside a scrollbar's Minimum/Maximum, jumps
        ' to toolate. That clears both flags, so later refreshes and user edits aren't blocked;
        ' the controls not yet reached keep their old values.
        On Error GoTo toolate

        ' A static local keeps its value between calls, so it acts as a re-entry guard for this
        ' form instance while a refresh is in progress.
        Static sw As Boolean = False

        If neo Is Nothing Then Exit Sub
        If neo.NeoConfig.adau.outProc Is Nothing Then Exit Sub
        ' Leaves when the array has fewer entries than the channel number, so outProc(channel - 1)
        ' is in range below.
        If neo.NeoConfig.adau.outProc.Length < channel Then Exit Sub


        If sw = True Then Exit Sub
        sw = True

        ' While this is True, the change handlers fired by the assignments below skip
        ' AnnotateEvent, so displaying a value never queues it for sending.
        RefrescandoPantalla = True


        If neo.NeoConfig.adau.outProc(channel - 1).mute Then
            btnMuteON.BackColor = Color.LightGreen
            btnMuteOFF.BackColor = Color.Silver
        Else
            btnMuteON.BackColor = Color.Silver
            btnMuteOFF.BackColor = Color.LightGreen
        End If

        scrollGain.Value = neo.NeoConfig.adau.outProc(channel - 1).vol
        labelGain.Text = neo.NeoConfig.adau.outProc(channel - 1).vol.ToString

        'Config General
        checkLoudnessEnable.Checked = neo.NeoConfig.adau.outProc(channel - 1).loudness.enable
        scrollLoudnessLevel.Value = neo.NeoConfig.adau.outProc(channel - 1).loudness.mainLevel_dB
        labelLoudnessLevel.Text = neo.NeoConfig.adau.outProc(channel - 1).loudness.mainLevel_dB.ToString

        numLoBoost.Value = neo.NeoConfig.adau.outProc(channel - 1).loudness.loBoost_dB
        numHiBoost.Value = neo.NeoConfig.adau.outProc(channel - 1).loudness.hiBoost_dB
        numLoFreq.Value = neo.NeoConfig.adau.outProc(channel - 1).loudness.loFreq
        numHiFreq.Value = neo.NeoConfig.adau.outProc(channel - 1).loudness.hiFreq

        checkLimiterEnable.Checked = neo.NeoConfig.adau.outProc(channel - 1).limiter.enable
        numRMSTC_limiter.Value = neo.NeoConfig.adau.outProc(channel - 1).limiter.rms_tc
        numDecay_limiter.Value = neo.NeoConfig.adau.outProc(channel - 1).limiter.decay
        numThreshold_limiter.Value = neo.NeoConfig.adau.outProc(channel - 1).limiter.threshold

        numToneFreq.Value = neo.NeoConfig.adau.outProc(channel - 1).toneGen.tone
        rbToneOn.Checked = neo.NeoConfig.adau.outProc(channel - 1).toneGen.enable
        rbToneOFF.Checked = Not neo.NeoConfig.adau.outProc(channel - 1).toneGen.enable

        numHardClipHI.Value = neo.NeoConfig.adau.outProc(channel - 1).hardClip.hi
        numHardClipLOW.Value = neo.NeoConfig.adau.outProc(channel - 1).hardClip.low

        ' An open dropdown is left alone, so a refresh doesn't override a choice the user is
        ' making.
        If Not ComboNoiseType.DroppedDown Then
            ' Device value 2 selects index 0 and 1 selects index 1, matching SendPendingActions,
            ' where index 0 calls foSetNoiseTypePink and index 1 calls foSetNoiseTypeWhite. Any
            ' other value leaves the selection unchanged.
            If neo.NeoConfig.adau.noiseType = 2 Then
                ComboNoiseType.SelectedIndex = 0
            ElseIf neo.NeoConfig.adau.noiseType = 1 Then
                ComboNoiseType.SelectedIndex = 1
            End If
        End If

        scrollNoiseLevel.Value = neo.NeoConfig.adau.outProc(channel - 1).toneMix.noise_signal_dB
        labelNoiseLevel.Text = neo.NeoConfig.adau.outProc(channel - 1).toneMix.noise_signal_dB.ToString

        checkNoiseMute.Checked = neo.NeoConfig.adau.outProc(channel - 1).noiseMute


        checkFilterEnable.Checked = neo.NeoConfig.adau.outProc(channel - 1).filter.enable
        numFilterFreq.Value = neo.NeoConfig.adau.outProc(channel - 1).filter.freq
        numFilterGain.Value = neo.NeoConfig.adau.outProc(channel - 1).filter.gain
        numFilterQSlope.Value = neo.NeoConfig.adau.outProc(channel - 1).filter.Q_Slope

        If Not comboFilterType.DroppedDown Then
            ' Device filter codes map to combo rows in the same order that SendPendingActions maps
            ' them back: 163, 164, 161, 162, 166, 167 give rows 0 to 5. An unlisted code leaves
            ' the row unchanged.
            Select Case neo.NeoConfig.adau.outProc(channel - 1).filter.type
                Case 163 : comboFilterType.SelectedIndex = 0
                Case 164 : comboFilterType.SelectedIndex = 1
                Case 161 : comboFilterType.SelectedIndex = 2
                Case 162 : comboFilterType.SelectedIndex = 3
                Case 166 : comboFilterType.SelectedIndex = 4
                Case 167 : comboFilterType.SelectedIndex = 5
            End Select

        End If

        scrollToneLevel.Value = neo.NeoConfig.adau.outProc(channel - 1).toneMix.tone_signal_dB
        labelToneLevel.Text = neo.NeoConfig.adau.outProc(channel - 1).toneMix.tone_signal_dB.ToString
        scrollLineLevel.Value = neo.NeoConfig.adau.outProc(channel - 1).toneMix.audio_signal_dB
        labelLineLevel.Text = neo.NeoConfig.adau.outProc(channel - 1).toneMix.audio_signal_dB.ToString
        scrollNoiseLevel.Value = neo.NeoConfig.adau.outProc(channel - 1).toneMix.noise_signal_dB
        labelNoiseLevel.Text = neo.NeoConfig.adau.outProc(channel - 1).toneMix.noise_signal_dB.ToString


        ' The EQ block needs at least 7 bands. With fewer, or with none, the whole block,
        ' including eqEnable, is skipped and the code continues at finEQ.
        If neo.NeoConfig.adau.outProc(channel - 1).eq_bar Is Nothing Then GoTo finEQ
        If neo.NeoConfig.adau.outProc(channel - 1).eq_bar.Length < 7 Then GoTo finEQ
        eqEnable.Checked = neo.NeoConfig.adau.outProc(channel - 1).eq_enable

        ' ControlesEQ(t) is one band's row of controls: element 0 is the type combo, and elements
        ' 1 to 4 take gain, freq, boost and Q_Slope, in that order.
        For t As Byte = 0 To 6
            If Not ControlesEQ(t)(0).DroppedDown Then
                Select Case neo.NeoConfig.adau.outProc(channel - 1).eq_bar(t).type
                    Case 160 : ControlesEQ(t)(0).SelectedIndex = 0
                    Case 161 : ControlesEQ(t)(0).SelectedIndex = 1
                    Case 162 : ControlesEQ(t)(0).SelectedIndex = 2
                    ' Any code other than 160, 161 or 162 shows row 3, which SendPendingActions
                    ' sends back as a disabled band.
                    Case Else : ControlesEQ(t)(0).SelectedIndex = 3
                End Select
            End If
            ControlesEQ(t)(1).value = neo.NeoConfig.adau.outProc(channel - 1).eq_bar(t).gain
            ControlesEQ(t)(2).value = neo.NeoConfig.adau.outProc(channel - 1).eq_bar(t).freq
            ControlesEQ(t)(3).value = neo.NeoConfig.adau.outProc(channel - 1).eq_bar(t).boost
            ControlesEQ(t)(4).value = neo.NeoConfig.adau.outProc(channel - 1).eq_bar(t).Q_Slope

        Next
finEQ:


        numLinearGainOut.Value = neo.NeoConfig.adau.outProc(channel - 1).linearGainOut

        'Control de Compatibilidad con la versión del Neo
        If neo.NeoConfig.deviceInfo.etxFwVer >= 104 Then groupLinGainOut.Enabled = True Else groupLinGainOut.Enabled = False

        ' Forces an immediate repaint of the toggles and of the form, rather than waiting for the
        ' next paint message.
        rbToneOFF.Refresh()
        rbToneOn.Refresh()
        eqEnable.Refresh()
        checkLimiterEnable.Refresh()
        checkFilterEnable.Refresh()
        checkLoudnessEnable.Refresh()
        Me.Refresh()
        sw = False
        RefrescandoPantalla = False
        Exit Sub

' Error exit: it resets the same flags as the normal exit, so one failed refresh doesn't lock out
' later ones.
toolate:
        Me.Refresh()
        sw = False
        RefrescandoPantalla = False

    End Sub

    ''' <summary>
    ''' Runs periodically and does three things: it updates which groups are enabled, it sends
    ''' queued edits, and it repaints from the device when there are none.
    ''' </summary>
    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick

        ' With Resume Next, a failing statement is skipped and the tick carries on, so one bad
        ' read doesn't stop the sending or refreshing logic.
        On Error Resume Next

        If Not Iniciado Then Exit Sub

        If neo Is Nothing Then Exit Sub
        If RefrescandoPantalla Then Exit Sub

        ' A group is editable only while connected and when firmware is below 122 or the device
        ' reports an extension. For example, firmware 123 without an extension disables these
        ' groups.
        groupVolume.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupLoudness.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupLimiter.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        checkLimiterEnable.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupToneGen.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupHardClip.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        groupFilter.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        checkFilterEnable.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)

        ' This is recomputed on every tick, so it replaces the firmware-104 setting that
        ' RefrescaPantalla gave the same group.
        groupLinGainOut.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension)
        ' Mixer and noise also open for firmware 124 or higher. For example, firmware 124 without
        ' an extension enables these two groups but leaves the ones above disabled.
        groupMixer.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension Or neo.NeoConfig.deviceInfo.etxFwVer >= 124)
        groupNoise.Enabled = (neo.Connected) And (neo.NeoConfig.deviceInfo.etxFwVer < 122 Or neo.NeoConfig.deviceInfo.extension Or neo.NeoConfig.deviceInfo.etxFwVer >= 124)


        ' Pending edits take priority: the screen is not repainted from the device while any edit
        ' is still queued, so an unsent user value isn't overwritten.
        If listPendingActions.Count > 0 Then
            'Si hay acciones pendientes, ejecutar cuando haya pasado un tiempo prudencia (0.3 segundos) de inactividad en los controles
            If (DateTime.Now - lastControlChangued).TotalMilliseconds > 300 Then
                ' Sends only the oldest queued action. A queue of three is drained over three
                ' ticks, as long as no new edit resets the idle time.
                SendPendingActions()
            End If
        Else
            'Solo en el caso que estemos al día (no hay acciones pendientes), despues de un segundo de inactividad
            'pintar la pantalla si se ha informado de un cambio en la configuración del Neo
            If updateScreen And neo.OnDate(CType(1234, MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS)) Then
                ' Updates arrive while the user is still adjusting a control, so the repaint waits
                ' for one second of inactivity. The flag is cleared only after the repaint.
                If (DateTime.Now - lastControlChangued).TotalMilliseconds > 1000 Then
                    RefrescaPantalla()
                    updateScreen = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the first queued action to the device, reading the current control values at the time
    ''' of sending, and then removes it. Since AnnotateEvent keeps one entry per code, repeated
    ''' edits to one control send only its latest value.
    ''' </summary>
    Private Sub SendPendingActions()

        If Not Iniciado Or neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If listPendingActions Is Nothing Then
            listPendingActions = New List(Of CONTROLS_CHANGED)
        End If

        ' An empty queue sends nothing.
        If listPendingActions.Count = 0 Then Exit Sub

        Dim [next] As CONTROLS_CHANGED = listPendingActions(0)
        Dim b3 As Byte
        Select Case [next]

            Case CONTROLS_CHANGED.ChGain
                neo.foSetVolume(2, channel, scrollGain.Value, False)


            Case CONTROLS_CHANGED.EqBar1, CONTROLS_CHANGED.EqBar2, CONTROLS_CHANGED.EqBar3, CONTROLS_CHANGED.EqBar4, CONTROLS_CHANGED.EqBar5, _
                CONTROLS_CHANGED.EqBar6, CONTROLS_CHANGED.EqBar7
                ' b2 is the enum's numeric value. It serves as the 1-based band number and, minus
                ' one, as the ControlesEQ row, so EqBar1 to EqBar7 must have the values 1 to 7.
                Dim b2 As Byte = [next] - 1 + 1
                Dim enable As Boolean = True
                Dim b As Int16 = ControlesEQ(b2 - 1)(1).Value
                Dim fc As UInt16 = ControlesEQ(b2 - 1)(2).Value
                Dim q As Int16 = ControlesEQ(b2 - 1)(3).Value
                Dim slope As Decimal = ControlesEQ(b2 - 1)(4).Value
                Select ControlesEQ(b2 - 1)(0).SelectedIndex
                    Case 0 : b3 = 160
                    Case 1 : b3 = 161
                    Case 2 : b3 = 162
                    ' For row 3 or no selection, b3 stays 0 (the default for a Byte) and the band
                    ' is sent disabled.
                    Case Else
                        enable = False
                End Select
                neo.foSetEqBar(2, channel, b2, enable, b3, _
                               fc, b, q, slope, False)


            Case CONTROLS_CHANGED.EqEnable
                neo.foSetEqEnable(2, channel, eqEnable.Checked, False)


            Case CONTROLS_CHANGED.Loudness
                neo.foSetLoudness(2, channel, checkLoudnessEnable.Checked,
                                scrollLoudnessLevel.Value, numLoBoost.Value, numHiBoost.Value, numLoFreq.Value, numHiFreq.Value, False)

            Case CONTROLS_CHANGED.HardClip
                neo.foSetHardClip(2, channel, numHardClipHI.Value, numHardClipLOW.Value, False)


            Case CONTROLS_CHANGED.Limiter
                neo.foSetLimiter(2, channel, checkLimiterEnable.Checked,
                                 numRMSTC_limiter.Value, numDecay_limiter.Value, numThreshold_limiter.Value, False)


            Case CONTROLS_CHANGED.ToneGenerator
                neo.foSetToneGenerator(2, channel, rbToneOn.Checked, numToneFreq.Value, False)


            Case CONTROLS_CHANGED.Filter
                ' Reverses the combo-to-code mapping that RefrescaPantalla uses. With no selection
                ' (-1), nothing is sent, but the action is still removed below.
                If comboFilterType.SelectedIndex = 0 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 163, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                ElseIf comboFilterType.SelectedIndex = 1 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 164, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                ElseIf comboFilterType.SelectedIndex = 2 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 161, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                ElseIf comboFilterType.SelectedIndex = 3 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 162, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                ElseIf comboFilterType.SelectedIndex = 4 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 166, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                ElseIf comboFilterType.SelectedIndex = 5 Then
                    neo.foSetFilter(2, channel, checkFilterEnable.Checked, 167, numFilterFreq.Value, numFilterGain.Value, 0, numFilterQSlope.Value, False)
                End If


            Case CONTROLS_CHANGED.Mixer
                neo.foSetToneMixer(2, channel, scrollToneLevel.Value, scrollLineLevel.Value, scrollNoiseLevel.Value, False)


            Case CONTROLS_CHANGED.NoiseMute
                neo.foSetNoiseChMute(channel, checkNoiseMute.Checked)


            Case CONTROLS_CHANGED.NoiseType
                ' Only rows 0 and 1 send anything; any other index drops the action without a
                ' call.
                Select Case ComboNoiseType.SelectedIndex
                    Case 0 : neo.foSetNoiseTypePink()
                    Case 1 : neo.foSetNoiseTypeWhite()
                End Select


            Case CONTROLS_CHANGED.LinGainOut
                neo.foSetLinearGain(2, channel, numLinearGainOut.Value, False)

        End Select


        ' The action is removed even when no Case matched or nothing was sent, so an unhandled
        ' code can't block the queue. Because codes are unique, Remove clears the one entry.
        Me.listPendingActions.Remove([next])


    End Sub
    ''' <summary>
    ''' Records the time of the last edit, which drives the 300 ms and 1000 ms idle checks in the
    ''' timer, and queues the code once.
    ''' </summary>
    Private Sub AnnotateEvent(ByVal code As CONTROLS_CHANGED)

        lastControlChangued = DateTime.Now
        ' A code already queued keeps its place, and its value is read when it is sent, so rapid
        ' edits don't grow the queue. The timestamp above is still refreshed, which delays
        ' sending.
        If Me.listPendingActions.Contains(code) Then Exit Sub
        listPendingActions.Add(code)

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Salir()
    End Sub

End Class
