' Handles the output configuration form's own events and its user controls. Loading places the
' form offset from parentLoc, and Escape runs Salir. Every control handler first passes the same
' guard: it does nothing while RefrescandoPantalla is set, before Iniciado is true, or without a
' connected neo. The mute buttons send their command to the device at once. All other handlers
' only record a CONTROLS_CHANGED value through AnnotateEvent, and other code acts on those
' recorded values later.
Imports MELDAREL.Imports_MELDAREL
Imports MELDAREL.Compress.cRLE
Imports MELDAREL.Device.NEO240EN
Imports MELDAREL.NEOAppUtils
Partial Public Class formOutputConfig
    Inherits System.Windows.Forms.Form


#Region "DECLARACIONES"

    ''' <summary>
    ''' Declared WithEvents so the form can handle events raised by the device object. Each handler
    ''' checks it for Nothing and Connected before using it.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form 20 pixels right of and 40 pixels below parentLoc. For example, a parent
        ' location of (100, 50) puts the form at (120, 90).
        Me.Location = Point.Add(parentLoc, New System.Drawing.Size(20, 40))
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Errors here are ignored so closing always runs to the end. The form is closed (under Mono a
    ''' dialog only hidden leaves its owner disabled) before the band control table is dropped and
    ''' the form is disposed.
    ''' </summary>
    Private Sub Salir()
        On Error Resume Next
        Me.Close()
        ControlesEQ = Nothing
        Me.Dispose()
    End Sub

    Private Sub form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through Salir, so it closes the form the same way as the rest of the form's
        ' exit code.
        If e.KeyCode = Keys.Escape Then Salir()
    End Sub
#End Region

#Region "EVENTOS DE CONTROLES"

    Private Sub btnMuteON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMuteON.Click
        ' While RefrescandoPantalla is set, control values are changing without a user action, so
        ' nothing is sent. Before Iniciado is true, the controls are not ready yet.
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Turns Line mute on for the form's current channel. The same call in btnMuteOFF_Click
        ' passes False in the third argument.
        neo.foSetMute(MELDAREL.GlobalDeclarations.MUTE_TYPE.Line, channel, True, False)
    End Sub

    Private Sub btnMuteOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMuteOFF.Click
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If

        ' Same call as in btnMuteON_Click with the third argument False, which clears the Line
        ' mute on this channel.
        neo.foSetMute(MELDAREL.GlobalDeclarations.MUTE_TYPE.Line, channel, False, False)


    End Sub
    Private Sub setInputGain(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrollGain.Scroll
        If Not Iniciado Then Exit Sub
        ' Sets the label before the refresh and connection checks, so the displayed number follows
        ' the bar even when no change is recorded.
        labelGain.Text = (scrollGain.Value).ToString
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Only records that the gain changed. The actual value is read from scrollGain later by
        ' whatever consumes the recorded events.
        Me.AnnotateEvent(CONTROLS_CHANGED.ChGain)
    End Sub

    Private Sub setEqBar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eqBar1_boost.Scroll, eqBar2_boost.Scroll, eqBar3_boost.Scroll, eqBar4_boost.Scroll, eqBar5_boost.Scroll, eqBar6_boost.Scroll, eqBar7_boost.Scroll, eqBar1_gain.ValueChanged, eqBar2_gain.ValueChanged, eqBar3_gain.ValueChanged, eqBar4_gain.ValueChanged, eqBar5_gain.ValueChanged, eqBar6_gain.ValueChanged, eqBar7_gain.ValueChanged, eqBar1_freq.ValueChanged, eqBar2_freq.ValueChanged, eqBar3_freq.ValueChanged, eqBar4_freq.ValueChanged, eqBar5_freq.ValueChanged, eqBar6_freq.ValueChanged, eqBar7_freq.ValueChanged, eqBar1_QSlope.ValueChanged, eqBar2_QSlope.ValueChanged, eqBar3_QSlope.ValueChanged, eqBar4_QSlope.ValueChanged, eqBar5_QSlope.ValueChanged, eqBar6_QSlope.ValueChanged, eqBar7_QSlope.ValueChanged, eqBar1_filterType.SelectedIndexChanged, eqBar2_filterType.SelectedIndexChanged, eqBar3_filterType.SelectedIndexChanged, eqBar4_filterType.SelectedIndexChanged, eqBar5_filterType.SelectedIndexChanged, eqBar6_filterType.SelectedIndexChanged, eqBar7_filterType.SelectedIndexChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Finds the band that owns the sender by checking the seven collections in ControlesEQ,
        ' indexes 0 to 6. For example, if ControlesEQ(2) contains eqBar3_freq, a change there
        ' records EqBar3. The loop stops at the first match. A sender found in no collection
        ' records nothing.
        Dim i As Byte
        For i = 0 To 6
            If ControlesEQ(i).Contains(sender) Then
                Select Case i
                    Case 0
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar1)
                    Case 1
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar2)
                    Case 2
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar3)
                    Case 3
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar4)
                    Case 4
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar5)
                    Case 5
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar6)
                    Case 6
                        Me.AnnotateEvent(CONTROLS_CHANGED.EqBar7)
                End Select
                Exit For
            End If
        Next

    End Sub
    Private Sub setEqEnable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eqEnable.CheckedChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        Me.AnnotateEvent(CONTROLS_CHANGED.EqEnable)
    End Sub
    Private Sub setLoudness(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkLoudnessEnable.CheckedChanged, numLoFreq.ValueChanged, numLoBoost.ValueChanged, numHiFreq.ValueChanged, numHiBoost.ValueChanged, scrollLoudnessLevel.Scroll
        If Not Iniciado Then Exit Sub
        ' Updated before the guards, as in setInputGain. The value is shown even when the loudness
        ' change is not recorded.
        labelLoudnessLevel.Text = (scrollLoudnessLevel.Value).ToString
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        Me.AnnotateEvent(CONTROLS_CHANGED.Loudness)
    End Sub
    Private Sub setHardClip(ByVal sender As Object, ByVal e As System.EventArgs) Handles numHardClipLOW.ValueChanged, numHardClipHI.ValueChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Keeps HI at or above LOW by clamping the control that was just edited. If HI is moved to
        ' 5 while LOW is 8, HI is set back to 8. If LOW is moved to 9 while HI is 7, LOW becomes
        ' 7.
        If sender.Equals(numHardClipHI) Then
            If numHardClipHI.Value < numHardClipLOW.Value Then
                ' Setting Value to a new number raises ValueChanged again and re-enters this
                ' handler. On that second pass HI equals LOW, so nothing is clamped, but HardClip
                ' is recorded once more.
                numHardClipHI.Value = numHardClipLOW.Value
            End If
        Else
            If numHardClipHI.Value < numHardClipLOW.Value Then
                numHardClipLOW.Value = numHardClipHI.Value
            End If
        End If
        ' Any hard clip change, to either bound, records the single HardClip value.
        Me.AnnotateEvent(CONTROLS_CHANGED.HardClip)
    End Sub
    Private Sub setLimiter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkLimiterEnable.CheckedChanged, numThreshold_limiter.ValueChanged, numDecay_limiter.ValueChanged, numRMSTC_limiter.ValueChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Enabling the limiter or changing any of its three numeric settings records the same
        ' Limiter value.
        Me.AnnotateEvent(CONTROLS_CHANGED.Limiter)
    End Sub
    ''' <summary>
    ''' Switching between two radio buttons raises CheckedChanged on both, so one switch can record
    ''' ToneGenerator twice.
    ''' </summary>
    Private Sub setToneGenerator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbToneOFF.CheckedChanged, rbToneOn.CheckedChanged, numToneFreq.ValueChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        Me.AnnotateEvent(CONTROLS_CHANGED.ToneGenerator)
    End Sub
    Private Sub setFilter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboFilterType.SelectedIndexChanged, numFilterFreq.ValueChanged, numFilterGain.ValueChanged, numFilterQSlope.ValueChanged, checkFilterEnable.CheckedChanged
        If RefrescandoPantalla Or Not Iniciado Then Exit Sub
        If neo Is Nothing Then
            Exit Sub
        End If
        If neo.Connected <> True Then
            'SI LLEGA AQUI, ES UN ERROR
            Exit Sub
        End If
        ' Any of the five filter controls records the single Filter value. The consumer has to
        ' reread every filter setting, not just the one that changed.
        Me.AnnotateEvent(CONTROLS_CHANGED.Filter)
    End Sub

#End Region

End Class 'fin clase
