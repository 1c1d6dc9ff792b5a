Imports System.Reflection
Imports MELDAREL.Device
Imports NEOAPP

''' <summary>
''' The audio windows (input, output, PrioNet, record, monitor, supervision, vumeters,
''' measurements, presets), opened as the main windows open them, against the simulated units.
''' Input and output DSP run on the extension (127.0.0.2), where the firmware rule leaves them
''' editable.
''' </summary>
Public Class AudioTests

    ''' <summary>Runs the body with a factory-fresh unit, and leaves the unit factory-fresh.</summary>
    Private Shared Sub WithUnit(ip As String, body As Action(Of NEO240EN, NEO240EN))
        ' The whole body, including the cleanup, runs inside Ui.Run, so the windows and both
        ' connections are created and used there.
        Ui.Run(Sub()
                   ' neo is the connection every window under test is given. reader is a second
                   ' connection to the same address, used to read back what reached the unit and
                   ' to make changes the way another client would.
                   Dim neo As NEO240EN = Ui.FreshUnit(ip)
                   Dim reader As NEO240EN = Ui.Connect(ip)
                   Try
                       body(neo, reader)
                   Finally
                       ' The reset runs in Finally, so a failed assertion still leaves the unit
                       ' factory-fresh for the next test. The reset goes through reader, and the
                       ' pump waits on neo.OnDate() before the test ends.
                       reader.foSetFactoryReset(False)
                       Ui.Pump(Function() neo.OnDate())
                   End Try
               End Sub)
    End Sub

    ''' <summary>Raises a control's event as the user's action would (OnScroll, OnClick, OnKeyDown...).</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Reflection is needed because these On... methods are protected. Instance Or NonPublic
        ' also finds protected methods inherited from base classes, such as TrackBar.OnScroll. A
        ' misspelt method name gives Nothing here, and the Invoke then throws.
        c.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Private Shared Sub Drag(t As TrackBar, value As Integer)
        ' Setting Value raises only ValueChanged, not Scroll. OnScroll is raised afterwards so
        ' that a window listening on Scroll reads the new value, as it would after a real drag.
        t.Value = value
        Raise(t, "OnScroll", EventArgs.Empty)
    End Sub

    Private Shared Function Adau(reader As NEO240EN) As NEO240EN.sNEO240EN_ADAU
        ' This is evaluated again on each call, so a check passed to Ui.Pump always looks at
        ' reader's current copy of the unit configuration.
        Return reader.NeoConfig.adau
    End Function

    ''' <summary>A window opened and loaded with the unit's values (its first refresh done).</summary>
    Private Shared Function Opened(Of T As Form)(f As T, ready As Func(Of T, Boolean)) As T
        ' The window is shown modeless so the test can keep acting on it. The generic T lets
        ' callers keep the concrete form type and reach its controls.
        f.Show()
        ' The window counts as loaded once ready returns True. If Pump reports False, the test
        ' fails with the window's name.
        Assert.True(Ui.Pump(Function() ready(f)), f.Name & " did not show the unit's values")
        Return f
    End Function

    Private Shared Function OpenInput(neo As NEO240EN) As formInputConfig
        ' The window is opened with 2, and the tests check inProc(1), so the number passed is one
        ' more than the array index. The window is ready once its private UpdateScreen field reads
        ' False. The output window spells the same flag updateScreen.
        Return Opened(New formInputConfig(neo, 2, Point.Empty), Function(f) Not CBool(Ui.Field(f, "UpdateScreen")))
    End Function

    Private Shared Function OpenOutput(neo As NEO240EN) As formOutputConfig
        Return Opened(New formOutputConfig(neo, 3, Point.Empty), Function(f) Not CBool(Ui.Field(f, "updateScreen")))
    End Function

#Region " Input "

    <Fact>
    Public Sub InputMuteReachesTheUnitAndShowsBack()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenInput(neo)
                                      f.btnMuteON.PerformClick()
                                      ' Mute is checked through reader, so the value has reached
                                      ' the unit rather than only the window's own connection.
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).mute))
                                      ' The button colours are checked separately from the unit
                                      ' value. The active button must be LightGreen and the other
                                      ' Silver.
                                      Assert.True(Ui.Pump(Function() f.btnMuteON.BackColor = Color.LightGreen AndAlso f.btnMuteOFF.BackColor = Color.Silver))
                                      f.btnMuteOFF.PerformClick()
                                      Assert.True(Ui.Pump(Function() Not Adau(reader).inProc(1).mute AndAlso f.btnMuteOFF.BackColor = Color.LightGreen))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub InputVolumeSliderAndLimitLabels()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenInput(neo)
                                      Drag(f.scrollGain, -30)
                                      ' The label is asserted without pumping, so it changes as
                                      ' soon as the slider moves. The unit's vol is then pumped
                                      ' for.
                                      Assert.Equal("-30", f.labelVolume.Text)
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).vol = -30))
                                      ' A click on the Max label sets 12 on the unit and also
                                      ' moves the slider and its label to 12. The Min label does
                                      ' the same with -100, so this input's volume range is -100
                                      ' to 12.
                                      Raise(f.labelVolumeMax, "OnClick", EventArgs.Empty)
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).vol = 12 AndAlso f.scrollGain.Value = 12 AndAlso f.labelVolume.Text = "12"))
                                      Raise(f.labelVolumeMin, "OnClick", EventArgs.Empty)
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).vol = -100 AndAlso f.scrollGain.Value = -100))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub InputLinearGainCompressorAndHardClip()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenInput(neo)
                                      ' On the extension's firmware the compressor group is shown
                                      ' and the AVC group hidden. The older-firmware test below
                                      ' expects the reverse.
                                      Assert.True(f.groupCompressor.Visible And Not f.groupAVC.Visible)
                                      ' The exact comparison with 2.5F in the check below works
                                      ' because 2.5 is exact in binary floating point. Compare the
                                      ' 0.7 Q/slope in the output test, which needs a tolerance.
                                      f.numLinearGain.Value = 2.5D
                                      ' The compressor checkbox is verified through
                                      ' inProc(1).avc.enable, so the compressor and the AVC share
                                      ' one structure on the unit.
                                      f.checkCompressorEnable.Checked = True
                                      f.numHardClipHI.Value = 5
                                      f.numHardClipLOW.Value = -5
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).linGain = 2.5F AndAlso Adau(reader).inProc(1).avc.enable AndAlso
                                                              Adau(reader).inProc(1).hardClip.hi = 5 AndAlso Adau(reader).inProc(1).hardClip.low = -5))
                                      ' LOW can't pass HI: it snaps back to HI, and that is what is sent.
                                      f.numHardClipLOW.Value = 8
                                      ' This is asserted at once, without pumping, so the snap
                                      ' back to HI happens in the window itself before anything is
                                      ' sent.
                                      Assert.Equal(5D, f.numHardClipLOW.Value)
                                      Assert.True(Ui.Pump(Function() Adau(reader).inProc(1).hardClip.low = 5))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub InputAvcSettingsOnOlderFirmwareReachTheUnit()
        WithUnit(Ui.OLD_FIRMWARE_IP, Sub(neo, reader)
                                         Dim f = OpenInput(neo)
                                         Assert.True(f.groupAVC.Visible And Not f.groupCompressor.Visible)
                                         f.numDecayRate.Value = 5
                                         f.numAVCMaxAtt.Value = 15
                                         f.numAVCMaxGain.Value = 10
                                         f.numAVCOutputLvl.Value = -10
                                         f.numAVCFreezeLvl.Value = -30
                                         f.checkAVCEnable.Checked = True
                                         ' All five AVC values are read from a single copy of the
                                         ' avc structure on each poll, so they are checked as one
                                         ' state.
                                         Assert.True(Ui.Pump(Function()
                                                                 Dim a = Adau(reader).inProc(1).avc
                                                                 Return a.enable AndAlso a.decayRate = 5 AndAlso a.maxAtt = 15 AndAlso a.maxGain = 10 AndAlso
                                                                     a.outputLvl = -10 AndAlso a.freezeLvl = -30
                                                             End Function))
                                     End Sub)
    End Sub

    <Fact>
    Public Sub InputEqualizerBandsReachTheUnitAndShowBack()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      ' Band 1 of input 2 is changed through reader before the
                                      ' window opens. The first argument 1 selects an input here,
                                      ' while the output tests pass 2.
                                      reader.foSetEqBar(1, 2, 1, True, NEO240EN.BAR_EQ_TYPE.lowShelf, 2000, 3, 1, 1.5F, False)
                                      ' The result of this pump is not asserted. It only waits
                                      ' until neo holds the new band, so the window opens showing
                                      ' 2000 Hz.
                                      Ui.Pump(Function() neo.NeoConfig.adau.inProc(1).eq_bar(0).freq = 2000)
                                      Dim f = OpenInput(neo)
                                      ' Opening the window (which sends band 1 as shown) leaves the unit's bands as they were.
                                      Ui.Wait(1)
                                      Assert.Equal(NEO240EN.BAR_EQ_TYPE.lowShelf, CType(Adau(reader).inProc(1).eq_bar(0).type, NEO240EN.BAR_EQ_TYPE))
                                      Assert.Equal(2000D, f.eqBar1_freq.Value)
                                      f.eqEnable.Checked = True
                                      ' Band 3 is eq_bar(2) on the unit, because the controls
                                      ' count from 1 and the array from 0. Filter list index 1
                                      ' arrives as type 161, and index 3 arrives as type 0 for
                                      ' band 5, eq_bar(4).
                                      f.eqBar3_filterType.SelectedIndex = 1
                                      f.eqBar3_freq.Value = 500
                                      f.eqBar3_gain.Value = 4
                                      ' The boost control is a TrackBar, so it is moved with Drag
                                      ' to raise Scroll.
                                      Drag(f.eqBar3_boost, 3)
                                      f.eqBar3_QSlope.Value = 2
                                      f.eqBar5_filterType.SelectedIndex = 3
                                      Assert.True(Ui.Pump(Function()
                                                              Dim b = Adau(reader).inProc(1).eq_bar
                                                              Return Adau(reader).inProc(1).eq_enable AndAlso b(2).type = 161 AndAlso b(2).freq = 500 AndAlso
                                                                  b(2).gain = 4 AndAlso b(2).boost = 3 AndAlso b(2).Q_Slope = 2 AndAlso b(4).type = 0
                                                          End Function))
                                      ' A change made through reader, band 7 to highShelf, must
                                      ' show in the open window as list index 2. Band 5 must keep
                                      ' index 3, so the refresh leaves the earlier choice in
                                      ' place.
                                      reader.foSetEqBar(1, 2, 7, True, NEO240EN.BAR_EQ_TYPE.highShelf, 8000, -6, -2, 0.5F, False)
                                      Assert.True(Ui.Pump(Function() f.eqBar7_filterType.SelectedIndex = 2 AndAlso f.eqBar7_freq.Value = 8000 AndAlso
                                                              f.eqBar7_gain.Value = -6 AndAlso f.eqBar7_boost.Value = -2 AndAlso f.eqBar5_filterType.SelectedIndex = 3))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub InputAndOutputGroupsFollowTheFirmwareRule()
        ' A master with firmware 122 or later leaves volume, gain, compressor and clip to other
        ' windows; the equalizer stays editable, and from 124 on the output mixer and noise too.
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 Dim f = OpenInput(neo)
                                 ' Only the first check is pumped, because the groups are disabled
                                 ' by the window's refresh. The remaining groups are then read
                                 ' once, after that same refresh.
                                 Assert.True(Ui.Pump(Function() Not f.groupVolume.Enabled))
                                 Assert.False(f.groupLinGain.Enabled Or f.groupHardClip.Enabled Or f.groupCompressor.Enabled)
                                 Assert.True(f.groupEq.Enabled)
                                 Dim o = OpenOutput(neo)
                                 Assert.True(Ui.Pump(Function() Not o.groupVolume.Enabled))
                                 Assert.False(o.groupLimiter.Enabled Or o.groupFilter.Enabled Or o.groupLoudness.Enabled)
                                 Assert.True(o.groupMixer.Enabled And o.groupNoise.Enabled And o.groupEqualizer.Enabled)
                             End Sub)
    End Sub

#End Region

#Region " Output "

    <Fact>
    Public Sub OutputMuteAndVolume()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenOutput(neo)
                                      f.btnMuteON.PerformClick()
                                      Drag(f.scrollGain, -20)
                                      Assert.Equal("-20", f.labelGain.Text)
                                      ' The output window was opened with 3, so its settings land
                                      ' in outProc(2).
                                      Assert.True(Ui.Pump(Function() Adau(reader).outProc(2).mute AndAlso Adau(reader).outProc(2).vol = -20))
                                      Assert.True(Ui.Pump(Function() f.btnMuteON.BackColor = Color.LightGreen))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub OutputEqualizerReachesTheUnitAndShowsBack()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenOutput(neo)
                                      f.eqEnable.Checked = True
                                      f.eqBar2_filterType.SelectedIndex = 2
                                      f.eqBar2_freq.Value = 250
                                      f.eqBar2_gain.Value = -3
                                      Drag(f.eqBar2_boost, 5)
                                      ' The check uses a tolerance because 0.7 is not exact in
                                      ' binary floating point, so the stored value may differ
                                      ' slightly.
                                      f.eqBar2_QSlope.Value = 0.7D
                                      ' For output band 2, list index 2 arrives as type 162. Index
                                      ' 3 on band 6 arrives as type 0, the same mapping the input
                                      ' bands use.
                                      f.eqBar6_filterType.SelectedIndex = 3
                                      Assert.True(Ui.Pump(Function()
                                                              Dim b = Adau(reader).outProc(2).eq_bar
                                                              Return Adau(reader).outProc(2).eq_enable AndAlso b(1).type = 162 AndAlso b(1).freq = 250 AndAlso
                                                                  b(1).gain = -3 AndAlso b(1).boost = 5 AndAlso Math.Abs(b(1).Q_Slope - 0.7) < 0.001 AndAlso b(5).type = 0
                                                          End Function))
                                      ' Type 161 sent from reader must show as list index 1. A
                                      ' linear gain set from reader must also reach
                                      ' numLinearGainOut in the same refresh.
                                      reader.foSetEqBar(2, 3, 7, True, 161, 9000, 2, 1, 3, False)
                                      reader.foSetLinearGain(2, 3, 0.5F, False)
                                      Assert.True(Ui.Pump(Function() f.eqBar7_filterType.SelectedIndex = 1 AndAlso f.eqBar7_freq.Value = 9000 AndAlso f.numLinearGainOut.Value = 0.5D))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub OutputLoudnessHardClipAndLimiter()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenOutput(neo)
                                      f.checkLoudnessEnable.Checked = True
                                      Drag(f.scrollLoudnessLevel, -10)
                                      f.numLoBoost.Value = 9
                                      f.numHiFreq.Value = 12000
                                      f.numHardClipHI.Value = 3
                                      f.numHardClipLOW.Value = -4
                                      f.checkLimiterEnable.Checked = True
                                      f.numThreshold_limiter.Value = -6
                                      f.numDecay_limiter.Value = 20
                                      Assert.True(Ui.Pump(Function()
                                                              Dim o = Adau(reader).outProc(2)
                                                              Return o.loudness.enable AndAlso o.loudness.mainLevel_dB = -10 AndAlso o.loudness.loBoost_dB = 9 AndAlso
                                                                  o.loudness.hiFreq = 12000 AndAlso o.hardClip.hi = 3 AndAlso o.hardClip.low = -4 AndAlso
                                                                  o.limiter.enable AndAlso o.limiter.threshold = -6 AndAlso o.limiter.decay = 20
                                                          End Function))
                                      ' The loudness label is checked after the unit has taken the
                                      ' values, so the refresh leaves -10 in place.
                                      Assert.Equal("-10", f.labelLoudnessLevel.Text)
                                  End Sub)
    End Sub

    <Fact>
    Public Sub OutputToneGeneratorAndFilter()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenOutput(neo)
                                      f.numToneFreq.Value = 440
                                      f.rbToneOn.Checked = True
                                      f.checkFilterEnable.Checked = True
                                      ' For the output filter, list index 4 arrives as type 166.
                                      ' The reader change below shows type 163 coming back as
                                      ' index 0.
                                      f.comboFilterType.SelectedIndex = 4
                                      f.numFilterFreq.Value = 150
                                      f.numFilterGain.Value = 2
                                      f.numFilterQSlope.Value = 1.5D
                                      Assert.True(Ui.Pump(Function()
                                                              Dim o = Adau(reader).outProc(2)
                                                              Return o.toneGen.enable AndAlso o.toneGen.tone = 440 AndAlso o.filter.enable AndAlso o.filter.type = 166 AndAlso
                                                                  o.filter.freq = 150 AndAlso o.filter.gain = 2 AndAlso o.filter.Q_Slope = 1.5F
                                                          End Function))
                                      reader.foSetFilter(2, 3, True, 163, 80, 0, 0, 1, False)
                                      Assert.True(Ui.Pump(Function() f.comboFilterType.SelectedIndex = 0 AndAlso f.numFilterFreq.Value = 80))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub OutputMixerNoiseAndLinearGain()
        WithUnit(Ui.EXTENSION_IP, Sub(neo, reader)
                                      Dim f = OpenOutput(neo)
                                      ' A factory-fresh unit shows WHITE as its noise type.
                                      Assert.Equal("WHITE", f.ComboNoiseType.Text)
                                      Drag(f.scrollToneLevel, -6)
                                      Drag(f.scrollNoiseLevel, -40)
                                      Assert.Equal("-40", f.labelNoiseLevel.Text)
                                      f.checkNoiseMute.Checked = True
                                      ' List index 0 is sent as noiseType 2. Reader's
                                      ' foSetNoiseTypeWhite later brings the combo back to WHITE.
                                      f.ComboNoiseType.SelectedIndex = 0
                                      f.numLinearGainOut.Value = 1.5D
                                      Assert.True(Ui.Pump(Function()
                                                              Dim a = Adau(reader)
                                                              ' audio_signal_dB is never touched in this test and
                                                              ' must stay at 0. Moving the tone and noise sliders
                                                              ' therefore changes only their own mixer levels.
                                                              Return a.outProc(2).toneMix.tone_signal_dB = -6 AndAlso a.outProc(2).toneMix.noise_signal_dB = -40 AndAlso
                                                                  a.outProc(2).toneMix.audio_signal_dB = 0 AndAlso a.outProc(2).noiseMute AndAlso a.noiseType = 2 AndAlso
                                                                  a.outProc(2).linearGainOut = 1.5F
                                                          End Function))
                                      reader.foSetNoiseTypeWhite()
                                      Assert.True(Ui.Pump(Function() f.ComboNoiseType.Text = "WHITE"))
                                  End Sub)
    End Sub

#End Region

#Region " PrioNet, record, monitor, supervision "

    <Fact>
    Public Sub PrioNetVolumeSourceAndActivate()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 ' For the PrioNet, record, monitor and supervision windows, the
                                 ' ready signal is their private Automatico field turning True.
                                 ' This is the opposite sense from the input and output windows'
                                 ' update flag.
                                 Dim f = Opened(New formPrioInConfig(neo, Point.Empty), Function(w) CBool(Ui.Field(w, "Automatico")))
                                 Drag(f.scrollGainInput, -12)
                                 f.numLinearGain.Value = 3
                                 f.rbPrioNetTX_Input3.Checked = True
                                 f.checkPrioActivate.Checked = True
                                 Assert.True(Ui.Pump(Function() Adau(reader).prioIn.volume_dB = -12 AndAlso Adau(reader).prioIn.linearGain = 3 AndAlso
                                                         Adau(reader).prioActive))
                                 ' The source chosen is the one shown after the refresh, at both ends of the list.
                                 For Each rb In {f.rbPrioNetTX_Input3, f.rbPrioNetTX_Input8, f.rbPrioNetTX_Input1}
                                     rb.Checked = True
                                     ' The pause allows a refresh from the unit to come back
                                     ' before the test checks that the radio button is still the
                                     ' one chosen.
                                     Ui.Wait(1.2)
                                     Assert.True(rb.Checked, rb.Text)
                                 Next
                                 ' The last choice was input 1, which is stored as source 0. The
                                 ' sources are therefore counted from 0 on the unit.
                                 Assert.Equal(0, CInt(Adau(reader).prioNetTxSource))
                             End Sub)
    End Sub

    <Fact>
    Public Sub RecordOutputSourceAndVolume()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 Dim f = Opened(New formRecordConfig(neo, Point.Empty), Function(w) CBool(Ui.Field(w, "Automatico")))
                                 ' Choosing rbPrioInRouted sets recordOut.routed to True. A False
                                 ' sent from reader comes back as rbMatrixSignalRouted checked.
                                 f.rbPrioInRouted.Checked = True
                                 Drag(f.scrollGainInput, -25)
                                 Assert.True(Ui.Pump(Function() Adau(reader).recordOut.routed AndAlso Adau(reader).recordOut.volume_dB = -25))
                                 reader.foSetRecordOut(False, 6, False)
                                 Assert.True(Ui.Pump(Function() f.rbMatrixSignalRouted.Checked AndAlso f.scrollGainInput.Value = 6 AndAlso f.labelVolume.Text = "6"))
                             End Sub)
    End Sub

    <Fact>
    Public Sub MonitorOutputToneVolumeMuteAndSoftClip()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 Dim f = Opened(New formMonitorConfig(neo, Point.Empty), Function(w) CBool(Ui.Field(w, "Automatico")))
                                 f.numToneFreq.Value = 750
                                 f.rbToneOn.Checked = True
                                 Drag(f.scrollGainInput, 4)
                                 f.checkMute.Checked = True
                                 f.numSoftClip.Value = 2.5D
                                 Assert.True(Ui.Pump(Function()
                                                         Dim m = Adau(reader).monitorOut
                                                         Return m.toneEnabled AndAlso m.toneFreq = 750 AndAlso m.volume_dB = 4 AndAlso m.mute AndAlso m.softClip = 2.5F
                                                     End Function))
                                 ' With tone off, a volume of -30 and mute off set through reader,
                                 ' the window must follow. This shows the refresh overwrites what
                                 ' was set in the window a moment earlier.
                                 reader.foSetMonitorOut(False, 1000, -30, False, 1, False)
                                 Assert.True(Ui.Pump(Function() f.rbToneOFF.Checked AndAlso f.scrollGainInput.Value = -30 AndAlso Not f.checkMute.Checked))
                             End Sub)
    End Sub

    <Fact>
    Public Sub SupervisionSettingsReachTheUnitAndShowBack()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 Dim f = Opened(New formSupervisionConfig(neo, Point.Empty), Function(w) CBool(Ui.Field(w, "Automatico")))
                                 ' On a factory-fresh unit, channel 1 has supervision enabled and
                                 ' impedance measurement off.
                                 Assert.True(f.checkEnable1.Checked And Not f.checkZmeas1.Checked)
                                 ' The check controls count channels from 1 and the arrays from 0.
                                 ' checkZmeas2 lands in lineZmeasEnable(1), and checkEnable4 lands
                                 ' in chEnable(3).
                                 f.checkZmeas2.Checked = True
                                 f.numZNominal2.Value = 33.3D
                                 f.checkEnable4.Checked = False
                                 Assert.True(Ui.Pump(Function()
                                                         Dim s = reader.NeoConfig.ampSupervisionConfig
                                                         ' chEnable(1) must still be True, so disabling
                                                         ' channel 4 left channel 2 alone. zNominal uses a
                                                         ' tolerance because 33.3 is not exact in floating
                                                         ' point.
                                                         Return s.lineZmeasEnable(1) AndAlso Math.Abs(s.zNominal(1) - 33.3) < 0.001 AndAlso Not s.chEnable(3) AndAlso s.chEnable(1)
                                                     End Function))
                                 ' Channel 8 is changed through reader: disabled, with measurement
                                 ' on and a nominal of 16. All three controls of the last channel
                                 ' must follow.
                                 reader.foSetAmpSupervisionConfig(8, False, True, 16, False)
                                 Assert.True(Ui.Pump(Function() Not f.checkEnable8.Checked AndAlso f.checkZmeas8.Checked AndAlso f.numZNominal8.Value = 16))
                             End Sub)
    End Sub

#End Region

#Region " Vumeters, measurements, presets "

    Private Shared Function Shown(table As Object, i As Integer) As String
        ' This reads the Text of label i in the table's private values array. An index past the
        ' array's end throws.
        Return CType(Ui.Field(table, "values"), Label())(i).Text
    End Function

    <Fact>
    Public Sub VumetersShowTheUnitsMetersAndClosingStopsTheReading()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 Dim f = New formVumeters(neo, Point.Empty)
                                 f.Show()
                                 ' outputs and senses each hold one table per channel, read from
                                 ' the window's private fields. Index 0 is output or sense 1.
                                 Dim outputs = CType(Ui.Field(f, "table_outputs"), myValueTable())
                                 Dim senses = CType(Ui.Field(f, "table_senses"), myValueTable())
                                 ' On a fresh unit, value 2 of output 1 reads -100 and sense 1
                                 ' reads 0. The pump waits for the first reading to arrive.
                                 Assert.True(Ui.Pump(Function() Shown(outputs(0), 2) = "-100" AndAlso Shown(senses(0), 0) = "0"))
                                 Assert.Equal("230V", Shown(Ui.Field(f, "table_power_supply_ac"), 0))
                                 ' A tone generator on output 1 plays at its mixer level plus volume.
                                 reader.foSetToneGenerator(2, 1, True, 1000, False)
                                 ' With the tone on, output 1 reads -20 and sense 1 reads 10.
                                 ' Output 2 must stay at -100, so the tone affects only the output
                                 ' it was set on.
                                 Assert.True(Ui.Pump(Function() Shown(outputs(0), 2) = "-20" AndAlso Shown(senses(0), 0) = "10"))
                                 Assert.Equal("-100", Shown(outputs(1), 2))
                                 reader.foSetMute(2, 1, True, False)
                                 ' Muting output 1 brings its reading back to -100.
                                 Assert.True(Ui.Pump(Function() Shown(outputs(0), 2) = "-100"))
                                 f.btnClose.PerformClick()
                                 Assert.True(f.IsDisposed)
                                 ' After Close, the form is disposed and neo.Vumeters.sense is
                                 ' Nothing, so the window stopped the reading when it closed.
                                 Assert.Null(neo.Vumeters.sense)
                             End Sub)
    End Sub

    Private Shared Function Cell(g As DataGridView, row As Integer, col As Integer) As String
        Return CStr(g.Rows(row).Cells(col).Value)
    End Function

    <Fact>
    Public Sub MeasurementsGoStopViewsAndGrids()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 ' Channel 2 gets a tone and supervision with measurement at
                                 ' nominal 50. Channel 3 is disabled at 100. Channel 1 stays as
                                 ' reset, so the three rows below show three different states.
                                 reader.foSetToneGenerator(2, 2, True, 1000, False)
                                 reader.foSetAmpSupervisionConfig(2, True, True, 50, False)
                                 reader.foSetAmpSupervisionConfig(3, False, False, 100, False)
                                 Dim f = New formMeasurements(neo, Point.Empty)
                                 f.Show()
                                 ' Before Go, the Go button must be enabled and Stop disabled. The
                                 ' pump waits for the window's first update.
                                 Assert.True(Ui.Pump(Function() f.btnGo.Enabled AndAlso Not f.btnStop.Enabled))
                                 f.btnGo.PerformClick()
                                 Assert.Equal("Measurements Enabled", f.ToolStripStatusLabel1.Text)
                                 Dim ch = f.datagridChReadback
                                 ' The pump waits until the grids are filled: eight channel rows,
                                 ' channel 2's status OK, and two power-supply rows. The
                                 ' single-shot asserts that follow depend on that first fill.
                                 Assert.True(Ui.Pump(Function() ch.Rows.Count = 8 AndAlso Cell(ch, 1, 8) = "OK" AndAlso f.dgPowerSupplies.Rows.Count = 2 AndAlso
                                                         CStr(f.dgPowerSupplies.Rows(0).Cells(1).Value) = "AC 230V"))
                                 Assert.False(f.btnGo.Enabled)
                                 Assert.Equal("Ch. 2, mean", Cell(ch, 1, 0))
                                 ' Row 1 is channel 2. Its reading of 10 against the nominal of 50
                                 ' appears as +0%, with status OK in green and supervision ON.
                                 Assert.Equal("10", Cell(ch, 1, 1))
                                 Assert.Equal("50", Cell(ch, 1, 3))
                                 Assert.Equal("+0%", Cell(ch, 1, 4))
                                 Assert.Equal("ON", Cell(ch, 1, 10))
                                 Assert.Equal(Color.Green, ch.Rows(1).Cells(7).Style.ForeColor)
                                 ' Row 0 is channel 1, still reading 0 with supervision off. Row 2
                                 ' is the disabled channel 3, whose status is UNKNOWN and shown in
                                 ' black.
                                 Assert.Equal("0", Cell(ch, 0, 1))
                                 Assert.Equal("off", Cell(ch, 0, 10))
                                 Assert.Equal("UNKNOWN", Cell(ch, 2, 8))
                                 Assert.Equal(Color.Black, ch.Rows(2).Cells(7).Style.ForeColor)
                                 Assert.Equal(2, f.datagridAmpReadback.Rows.Count)
                                 Assert.Equal("Amplifier 1", Cell(f.datagridAmpReadback, 0, 0))
                                 f.rbLastMeas.Checked = True
                                 ' Switching the view to the last measurement relabels the rows
                                 ' without restarting the measurement.
                                 Assert.True(Ui.Pump(Function() Cell(ch, 1, 0) = "Ch. 2, last meas."))
                                 f.btnStop.PerformClick()
                                 Assert.Equal("Measurements Disabled", f.ToolStripStatusLabel1.Text)
                                 Assert.True(Ui.Pump(Function() f.btnGo.Enabled AndAlso Not f.btnStop.Enabled))
                             End Sub)
    End Sub

    Private Shared Function PresetRow(f As formPresets, name As String) As DataGridViewRow
        ' This returns the first row whose column 1 equals name, or Nothing when no row matches.
        ' The Nothing result is what the create check relies on while it pumps.
        Return f.datagridPresets.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(1).Value) = name)
    End Function

    Private Shared Sub SelectRow(f As formPresets, row As DataGridViewRow)
        ' The selection is cleared first, so the given row ends up as the only selected row.
        f.datagridPresets.ClearSelection()
        row.Selected = True
    End Sub

    <Fact>
    Public Sub PresetsCreateReplaceLoadAndRemove()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 ' A fresh unit lists only the Default row.
                                 Dim f = Opened(New formPresets(neo, Point.Empty), Function(w) w.datagridPresets.Rows.Count = 1)
                                 Assert.Equal("Default", Cell(f.datagridPresets, 0, 0))
                                 f.txtName.Text = "Quiet" : f.txtDesc.Text = "low volume"
                                 ' The volume is changed through reader, and the pump waits until
                                 ' neo holds -40. This way the preset created through neo's window
                                 ' captures -40.
                                 reader.foSetVolume(2, 1, -40, False)
                                 Ui.Pump(Function() neo.NeoConfig.adau.outProc(0).vol = -40)
                                 f.btnCreateNew.PerformClick()
                                 Assert.True(Ui.Pump(Function() PresetRow(f, "Quiet") IsNot Nothing))
                                 ' The unit's preset list does not include Default, so after one
                                 ' creation it has exactly one entry.
                                 Assert.Equal("low volume", reader.NeoConfig.presets.Single.desc)
                                 ' Replace keeps the id and takes the new name and settings.
                                 SelectRow(f, PresetRow(f, "Quiet"))
                                 f.txtName.Text = "Quieter"
                                 reader.foSetVolume(2, 1, -50, False)
                                 Ui.Pump(Function() neo.NeoConfig.adau.outProc(0).vol = -50)
                                 f.btnReplacePreset.PerformClick()
                                 ' The row count stays at 2, Default plus the renamed preset.
                                 ' Replace changed the existing preset and did not add one.
                                 Assert.True(Ui.Pump(Function() PresetRow(f, "Quieter") IsNot Nothing AndAlso f.datagridPresets.Rows.Count = 2))
                                 ' Load Selected, and a double-click on the Default row, load the settings.
                                 reader.foSetVolume(2, 1, 0, False)
                                 Ui.Pump(Function() neo.NeoConfig.adau.outProc(0).vol = 0)
                                 SelectRow(f, PresetRow(f, "Quieter"))
                                 f.btnLoadSelected.PerformClick()
                                 ' Loading Quieter brings back -50, the volume captured by Replace
                                 ' and not the -40 from creation.
                                 Assert.True(Ui.Pump(Function() Adau(reader).outProc(0).vol = -50))
                                 ' The chosen row stays chosen after the refresh a change brings.
                                 reader.foSetVolume(2, 1, -10, False)
                                 Ui.Pump(Function() neo.NeoConfig.adau.outProc(0).vol = -10)
                                 ' The pause lets a refresh from the unit arrive. The row is not
                                 ' selected again before the second Load, so loading -50 again
                                 ' proves the selection survived the refresh.
                                 Ui.Wait(0.5)
                                 f.btnLoadSelected.PerformClick()
                                 Assert.True(Ui.Pump(Function() Adau(reader).outProc(0).vol = -50))
                                 SelectRow(f, f.datagridPresets.Rows(0))
                                 ' This is a left double-click inside the grid, raised with a
                                 ' click count of 2. Because Default is selected, the unit returns
                                 ' to its volume of 0.
                                 Raise(f.datagridPresets, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                 Assert.True(Ui.Pump(Function() Adau(reader).outProc(0).vol = 0))
                                 SelectRow(f, PresetRow(f, "Quieter"))
                                 f.btnClearPreset.PerformClick()
                                 Assert.True(Ui.Pump(Function() f.datagridPresets.Rows.Count = 1))
                                 ' Removing Quieter leaves only Default in the grid and an empty
                                 ' preset list on the unit.
                                 Assert.Empty(reader.NeoConfig.presets)
                             End Sub)
    End Sub

    <Fact>
    Public Sub PresetDefaultCanBeNeitherReplacedNorRemoved()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 ' A second preset is saved through reader before the window
                                 ' opens, so the grid starts with two rows.
                                 reader.foSetSavePreset("Mine", "", -1)
                                 Dim f = Opened(New formPresets(neo, Point.Empty), Function(w) w.datagridPresets.Rows.Count = 2)
                                 SelectRow(f, f.datagridPresets.Rows(0))
                                 f.btnReplacePreset.PerformClick()
                                 ' Both refusals are reported at once on the status line.
                                 Assert.Equal("Error: cannot replace Preset Default", f.ToolStripStatusLabel1.Text)
                                 f.btnClearPreset.PerformClick()
                                 Assert.Equal("Error: cannot remove Preset Default", f.ToolStripStatusLabel1.Text)
                                 Ui.Wait(0.5)
                                 ' After the pause the unit still has exactly one preset, named
                                 ' Mine. Neither refused action reached the other preset.
                                 Assert.Equal("Mine", reader.NeoConfig.presets.Single.name)
                             End Sub)
    End Sub

#End Region

    <Fact>
    Public Sub EveryWindowOpensBesideItsParentAndEscapeClosesIt()
        WithUnit(Ui.UNIT_IP, Sub(neo, reader)
                                 ' Every window is given the same location. Each one must appear
                                 ' at (120, 90), which is 20 to the right of and 40 below (100,
                                 ' 50).
                                 Dim loc As New Point(100, 50)
                                 Dim forms As Form() = {New formInputConfig(neo, 1, loc), New formOutputConfig(neo, 1, loc), New formPrioInConfig(neo, loc),
                                     New formRecordConfig(neo, loc), New formMonitorConfig(neo, loc), New formSupervisionConfig(neo, loc),
                                     New formVumeters(neo, loc), New formMeasurements(neo, loc), New formPresets(neo, loc)}
                                 Dim owner As New Form
                                 owner.Show()
                                 For Each f In forms
                                     Dim shownAt As Point, closed As Boolean
                                     ' The work is queued with BeginInvoke so it runs after Shown
                                     ' has finished and the window is on screen. If Escape does
                                     ' not close the window, it is closed here so that ShowDialog
                                     ' returns and the loop can continue.
                                     AddHandler f.Shown, Sub() f.BeginInvoke(Sub()
                                                                                 shownAt = f.Location
                                                                                 Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                                                                 closed = f.IsDisposed OrElse Not f.Visible
                                                                                 If Not closed Then f.Close()
                                                                             End Sub)
                                     ' Modal as the main windows open them, but for vumeters and measurements.
                                     If TypeOf f Is formVumeters OrElse TypeOf f Is formMeasurements Then f.Show() : Ui.Pump(Function() closed) Else f.ShowDialog()
                                     Assert.Equal(New Point(120, 90), shownAt)
                                     Assert.True(closed, f.Name)
                                     ' ShowDialog disables the thread's other windows while the
                                     ' dialog is open. The owner must be enabled again once each
                                     ' window has closed.
                                     Assert.True(owner.Enabled, f.Name & " left the main window disabled")
                                 Next
                             End Sub)
    End Sub

End Class
