' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' Audio: the routing matrix, the DSP of every input and output, PrioNet, record and monitor
' outputs, presets, amplifier supervision, vumeters and measurements. Measurements are computed
' from the unit's state: silence unless a tone or noise generator plays.

Namespace MELDAREL

    Public Module GlobalDeclarations
        Public Enum MUTE_TYPE
            Line = 2
        End Enum
    End Module

End Namespace

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        Public Event amp_supervisor_new_data()

        Public Enum BAR_EQ_TYPE As Byte
            peakingEQ = 160
            lowShelf = 161
            highShelf = 162
        End Enum

#Region " Types "

        Public Structure sT_EQ_BAR
            Public type As Byte
            Public gain As Short
            Public freq As UInteger
            Public boost As Short
            Public Q_Slope As Single
        End Structure

        Public Structure sT_AVC
            Public enable As Boolean
            Public decayRate As Single
            Public maxAtt As SByte
            Public maxGain As SByte
            Public outputLvl As SByte
            Public freezeLvl As SByte
        End Structure

        Public Structure sT_HARD_CLIP
            Public hi As Single
            Public low As Single
        End Structure

        Public Structure sT_INPUT_PROC
            Public mute As Boolean
            Public vol As SByte
            Public linGain As Single
            Public avc As sT_AVC
            Public hardClip As sT_HARD_CLIP
            Public eq_enable As Boolean
            Public eq_bar() As sT_EQ_BAR
        End Structure

        Public Structure sT_LOUDNESS
            Public enable As Boolean
            Public mainLevel_dB As Integer
            Public loBoost_dB As Single
            Public hiBoost_dB As Single
            Public loFreq As Single
            Public hiFreq As Single
        End Structure

        Public Structure sT_LIMITER
            Public enable As Boolean
            Public rms_tc As Single
            Public decay As Single
            Public threshold As Single
        End Structure

        Public Structure sT_TONE_GEN
            Public enable As Boolean
            Public tone As Single
        End Structure

        Public Structure sT_TONE_MIX
            Public tone_signal_dB As SByte
            Public audio_signal_dB As SByte
            Public noise_signal_dB As SByte
        End Structure

        Public Structure sT_FILTER
            Public enable As Boolean
            Public type As Byte
            Public freq As Single
            Public gain As Single
            Public Q_Slope As Single
        End Structure

        Public Structure sT_OUTPUT_PROC
            Public mute As Boolean
            Public vol As SByte
            Public loudness As sT_LOUDNESS
            Public limiter As sT_LIMITER
            Public toneGen As sT_TONE_GEN
            Public hardClip As sT_HARD_CLIP
            Public toneMix As sT_TONE_MIX
            Public noiseMute As Boolean
            Public filter As sT_FILTER
            Public eq_enable As Boolean
            Public eq_bar() As sT_EQ_BAR
            Public linearGainOut As Single
        End Structure

        ''' <summary>salida(o) is the 1-based input routed to output o+1; 0 when none.</summary>
        Public Structure sT_MATRIX
            Public salida() As Byte
        End Structure

        Public Structure sT_PRIO_IN
            Public linearGain As Single
            Public volume_dB As SByte
        End Structure

        Public Structure sT_RECORD_OUT
            Public routed As Boolean
            Public volume_dB As SByte
        End Structure

        Public Structure sT_MONITOR_OUT
            Public toneEnabled As Boolean
            Public toneFreq As Single
            Public volume_dB As SByte
            Public mute As Boolean
            Public softClip As Single
        End Structure

        Public Structure sNEO240EN_ADAU
            Public matrix As sT_MATRIX
            Public inProc() As sT_INPUT_PROC
            Public outProc() As sT_OUTPUT_PROC
            Public noiseType As Byte
            Public prioNetTxSource As Byte
            Public prioActive As Boolean
            Public prioIn As sT_PRIO_IN
            Public recordOut As sT_RECORD_OUT
            Public monitorOut As sT_MONITOR_OUT
        End Structure

        Public Structure sNEO240EN_AMP_SUPERVISION_CONFIG
            Public chEnable() As Boolean
            Public lineZmeasEnable() As Boolean
            Public zNominal() As Single
        End Structure

        Public Structure sT_PRESET
            Public id As SByte
            Public name As String
            Public desc As String
            Public dt As Date
        End Structure

        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public adau As sNEO240EN_ADAU
            Public ampSupervisionConfig As sNEO240EN_AMP_SUPERVISION_CONFIG
            Public presets() As sT_PRESET
            Public power24V_active As Boolean
            Public power24V_ok As Boolean
        End Structure

        Public Structure sT_SENSE
            Public readV As Single
            Public readI As Single
            Public readZ As Single
        End Structure

        Public Structure sT_IN_METER
            Public peakA As Single
            Public rmsA As Single
            Public peakB As Single
        End Structure

        Public Structure sT_OUT_METER
            Public peakA As Single
            Public rmsA As Single
            Public rmsB As Single
            Public rmsBfilter As Single
            Public actFlag As Byte
            Public actRatio As Single
        End Structure

        Public Structure sNEO240EN_VUMETERS
            Public sense() As sT_SENSE
            Public inCh() As sT_IN_METER
            Public outCh() As sT_OUT_METER
            Public adc_adau() As Single
            Public adc_uC() As Single
            Public toneDet As Single
            Public dc_on() As Boolean
            Public vBat() As Single
            Public ac_mode As String
            Public ac_F() As Single
            Public ac_V() As Single
            Public ac_I() As Integer
            Public ac_P() As Single
        End Structure

        Public Structure sNEO240EN_COBRANET_VUMETERS
            Public inputPeak() As Single
        End Structure

        Public Structure sT_AMP_DATA
            Public readyA As Boolean
            Public readyB As Boolean
            Public temp As Single
            Public overload As Single
        End Structure

        Public Structure sT_AMP_CH_DATA
            Public statusFlags As UShort
            Public vSense As Single
            Public iSense As Single
            Public zSense As Single
            Public dspOut As Single
            Public ampOut As Single
            Public currGain As Single
            Public vSense_mean As Single
            Public iSense_mean As Single
            Public zSense_mean As Single
            Public dspOut_mean As Single
            Public ampOut_mean As Single
            Public currGain_mean As Single
            Public accuracy As Single
        End Structure

        Public Structure sNEO240EN_AMP_SUPERVISION_DATA
            Public amp() As sT_AMP_DATA
            Public ch() As sT_AMP_CH_DATA
        End Structure

#End Region

#Region " Matrix "

        ''' <summary>Routes an input (1-based; 0 = none) to an output (1-based).</summary>
        Public Sub foSetMatrix(ByVal input As Integer, ByVal output As Integer, ByVal wait As Boolean)
            If Device Is Nothing Then Return
            With unit.Config.adau.matrix
                If output < 1 OrElse output > .salida.Length OrElse input < 0 OrElse input > 16 Then Return
                .salida(output - 1) = CByte(input)
            End With
            unit.AddLog("Matrix: output " & output & " from input " & input)
            unit.Changed(NEO_DATA_VERSIONS.ADAU)
        End Sub

#End Region

#Region " Input and output DSP "

        ' io: 1 = input, 2 = output; ch is 1-based. Each setter changes the unit's ADAU data.
        Private Delegate Sub InputChange(ByRef p As sT_INPUT_PROC)
        Private Delegate Sub OutputChange(ByRef p As sT_OUTPUT_PROC)

        Private Sub SetChannel(io As Integer, ch As Integer, what As String, inChange As InputChange, outChange As OutputChange)
            If Device Is Nothing Then Return
            With unit.Config.adau
                If io = 1 AndAlso inChange IsNot Nothing AndAlso ch >= 1 AndAlso ch <= .inProc.Length Then
                    inChange(.inProc(ch - 1))
                ElseIf io = 2 AndAlso outChange IsNot Nothing AndAlso ch >= 1 AndAlso ch <= .outProc.Length Then
                    outChange(.outProc(ch - 1))
                Else
                    Return
                End If
            End With
            unit.AddLog(If(io = 1, "Input ", "Output ") & ch & ": " & what)
            unit.Changed(NEO_DATA_VERSIONS.ADAU)
        End Sub

        Public Sub foSetMute(ByVal io As Integer, ByVal ch As Byte, ByVal mute As Boolean, ByVal wait As Boolean)
            SetChannel(io, ch, If(mute, "mute", "unmute"), Sub(ByRef p As sT_INPUT_PROC) p.mute = mute, Sub(ByRef p As sT_OUTPUT_PROC) p.mute = mute)
        End Sub

        Public Sub foSetVolume(ByVal io As Integer, ByVal ch As Byte, ByVal vol As Integer, ByVal wait As Boolean)
            Dim v As SByte = CSByte(Math.Max(-100, Math.Min(12, vol)))
            SetChannel(io, ch, "volume " & v & " dB", Sub(ByRef p As sT_INPUT_PROC) p.vol = v, Sub(ByRef p As sT_OUTPUT_PROC) p.vol = v)
        End Sub

        Public Sub foSetEqBar(ByVal io As Integer, ByVal ch As Byte, ByVal band As Byte, ByVal enable As Boolean, ByVal type As Byte,
                              ByVal freq As UInteger, ByVal gain As Short, ByVal boost As Short, ByVal q As Single, ByVal wait As Boolean)
            If band < 1 OrElse band > 7 Then Return
            Dim bar As New sT_EQ_BAR With {.type = If(enable, type, CByte(0)), .freq = freq, .gain = gain, .boost = boost, .Q_Slope = q}
            SetChannel(io, ch, "EQ band " & band, Sub(ByRef p As sT_INPUT_PROC) p.eq_bar(band - 1) = bar, Sub(ByRef p As sT_OUTPUT_PROC) p.eq_bar(band - 1) = bar)
        End Sub

        Public Sub foSetEqEnable(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal wait As Boolean)
            SetChannel(io, ch, "EQ " & If(enable, "on", "off"), Sub(ByRef p As sT_INPUT_PROC) p.eq_enable = enable, Sub(ByRef p As sT_OUTPUT_PROC) p.eq_enable = enable)
        End Sub

        Public Sub foSetHardClip(ByVal io As Integer, ByVal ch As Byte, ByVal hi As Single, ByVal low As Single, ByVal wait As Boolean)
            Dim clip As New sT_HARD_CLIP With {.hi = hi, .low = low}
            SetChannel(io, ch, "hard clip", Sub(ByRef p As sT_INPUT_PROC) p.hardClip = clip, Sub(ByRef p As sT_OUTPUT_PROC) p.hardClip = clip)
        End Sub

        Public Sub foSetLinearGain(ByVal io As Integer, ByVal ch As Byte, ByVal gain As Single, ByVal wait As Boolean)
            SetChannel(io, ch, "linear gain " & gain, Sub(ByRef p As sT_INPUT_PROC) p.linGain = gain, Sub(ByRef p As sT_OUTPUT_PROC) p.linearGainOut = gain)
        End Sub

        Public Sub foSetAVC(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal decayRate As Single, ByVal maxAtt As SByte,
                            ByVal maxGain As SByte, ByVal outputLvl As SByte, ByVal freezeLvl As SByte, ByVal wait As Boolean)
            Dim avc As New sT_AVC With {.enable = enable, .decayRate = decayRate, .maxAtt = maxAtt, .maxGain = maxGain, .outputLvl = outputLvl, .freezeLvl = freezeLvl}
            SetChannel(io, ch, "AVC " & If(enable, "on", "off"), Sub(ByRef p As sT_INPUT_PROC) p.avc = avc, Nothing)
        End Sub

        Public Sub foSetLoudness(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal mainLevel As Integer, ByVal loBoost As Single,
                                 ByVal hiBoost As Single, ByVal loFreq As Single, ByVal hiFreq As Single, ByVal wait As Boolean)
            Dim l As New sT_LOUDNESS With {.enable = enable, .mainLevel_dB = mainLevel, .loBoost_dB = loBoost, .hiBoost_dB = hiBoost, .loFreq = loFreq, .hiFreq = hiFreq}
            SetChannel(io, ch, "loudness", Nothing, Sub(ByRef p As sT_OUTPUT_PROC) p.loudness = l)
        End Sub

        Public Sub foSetLimiter(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal rms_tc As Single, ByVal decay As Single,
                                ByVal threshold As Single, ByVal wait As Boolean)
            Dim l As New sT_LIMITER With {.enable = enable, .rms_tc = rms_tc, .decay = decay, .threshold = threshold}
            SetChannel(io, ch, "limiter", Nothing, Sub(ByRef p As sT_OUTPUT_PROC) p.limiter = l)
        End Sub

        Public Sub foSetToneGenerator(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal freq As Single, ByVal wait As Boolean)
            SetChannel(io, ch, "tone generator " & If(enable, "on", "off"), Nothing,
                       Sub(ByRef p As sT_OUTPUT_PROC)
                           p.toneGen.enable = enable
                           p.toneGen.tone = freq
                       End Sub)
        End Sub

        Public Sub foSetFilter(ByVal io As Integer, ByVal ch As Byte, ByVal enable As Boolean, ByVal type As Integer, ByVal freq As Single,
                               ByVal gain As Single, ByVal unused As Integer, ByVal q As Single, ByVal wait As Boolean)
            Dim f As New sT_FILTER With {.enable = enable, .type = CByte(type And &HFF), .freq = freq, .gain = gain, .Q_Slope = q}
            SetChannel(io, ch, "filter", Nothing, Sub(ByRef p As sT_OUTPUT_PROC) p.filter = f)
        End Sub

        Public Sub foSetToneMixer(ByVal io As Integer, ByVal ch As Byte, ByVal tone As Integer, ByVal line As Integer, ByVal noise As Integer, ByVal wait As Boolean)
            Dim m As New sT_TONE_MIX With {.tone_signal_dB = CSByte(tone), .audio_signal_dB = CSByte(line), .noise_signal_dB = CSByte(noise)}
            SetChannel(io, ch, "mixer", Nothing, Sub(ByRef p As sT_OUTPUT_PROC) p.toneMix = m)
        End Sub

        Public Sub foSetNoiseChMute(ByVal ch As Byte, ByVal mute As Boolean)
            SetChannel(2, ch, If(mute, "noise muted", "noise unmuted"), Nothing, Sub(ByRef p As sT_OUTPUT_PROC) p.noiseMute = mute)
        End Sub

        ' noiseType: 2 = pink, 1 = white (formOutputConfig shows 2 as "PINK").
        Public Sub foSetNoiseTypePink()
            SetNoiseType(2)
        End Sub

        Public Sub foSetNoiseTypeWhite()
            SetNoiseType(1)
        End Sub

        Private Sub SetNoiseType(type As Byte)
            If Device Is Nothing Then Return
            unit.Config.adau.noiseType = type
            unit.AddLog("Noise type " & If(type = 2, "pink", "white"))
            unit.Changed(NEO_DATA_VERSIONS.ADAU)
        End Sub

#End Region

#Region " PrioNet, record and monitor outputs "

        Private Sub ChangeAdau(what As String, change As Action)
            If Device Is Nothing Then Return
            change()
            unit.AddLog(what)
            unit.Changed(NEO_DATA_VERSIONS.ADAU)
        End Sub

        Public Sub foSetPrioInConfig(ByVal linearGain As Single, ByVal volume As SByte, ByVal wait As Boolean)
            ChangeAdau("Prio input volume " & volume & " dB", Sub()
                                                                 unit.Config.adau.prioIn.linearGain = linearGain
                                                                 unit.Config.adau.prioIn.volume_dB = volume
                                                             End Sub)
        End Sub

        ''' <summary>Source 1..8, kept 0-based.</summary>
        Public Sub foSetPrionetTXSource(ByVal source As Byte, ByVal wait As Boolean)
            If source < 1 OrElse source > 8 Then Return
            ChangeAdau("PrioNet TX source " & source, Sub() unit.Config.adau.prioNetTxSource = CByte(source - 1))
        End Sub

        Public Sub foSetPrioInActivate(ByVal active As Boolean, ByVal wait As Boolean)
            ChangeAdau("Prio input " & If(active, "active", "inactive"), Sub() unit.Config.adau.prioActive = active)
        End Sub

        Public Sub foSetRecordOut(ByVal routed As Boolean, ByVal volume As SByte, ByVal wait As Boolean)
            ChangeAdau("Record output", Sub()
                                            unit.Config.adau.recordOut.routed = routed
                                            unit.Config.adau.recordOut.volume_dB = volume
                                        End Sub)
        End Sub

        Public Sub foSetMonitorOut(ByVal toneOn As Boolean, ByVal toneFreq As Single, ByVal volume As Integer, ByVal mute As Boolean,
                                   ByVal softClip As Single, ByVal wait As Boolean)
            ChangeAdau("Monitor output", Sub()
                                             With unit.Config.adau.monitorOut
                                                 .toneEnabled = toneOn
                                                 .toneFreq = toneFreq
                                                 .volume_dB = CSByte(volume)
                                                 .mute = mute
                                                 .softClip = softClip
                                             End With
                                         End Sub)
        End Sub

#End Region

#Region " Amplifier supervision "

        ''' <summary>The supervision settings of one output channel (1-based).</summary>
        Public Sub foSetAmpSupervisionConfig(ByVal ch As Byte, ByVal enable As Boolean, ByVal lineZmeas As Boolean, ByVal zNominal As Single, ByVal wait As Boolean)
            If Device Is Nothing Then Return
            With unit.Config.ampSupervisionConfig
                If ch < 1 OrElse ch > .chEnable.Length Then Return
                .chEnable(ch - 1) = enable
                .lineZmeasEnable(ch - 1) = lineZmeas
                .zNominal(ch - 1) = zNominal
            End With
            unit.AddLog("Supervision of output " & ch & " " & If(enable, "enabled", "disabled"))
            unit.Changed(NEO_DATA_VERSIONS.ADAU)
        End Sub

#End Region

#Region " Presets "

        Public Sub foSetSavePreset(ByVal name As String, ByVal desc As String, ByVal id As Integer)
            If Device Is Nothing Then Return
            Dim list As List(Of sT_PRESET) = If(unit.Config.presets, {}).ToList
            If id < 0 Then
                id = If(list.Count = 0, 1, list.Max(Function(p) CInt(p.id)) + 1)
                If id > SByte.MaxValue Then Return
            Else
                If Not list.Any(Function(p) p.id = id) Then Return
                list.RemoveAll(Function(p) p.id = id)
            End If
            list.Add(New sT_PRESET With {.id = CSByte(id), .name = name, .desc = desc, .dt = Date.Now})
            unit.Config.presets = list.OrderBy(Function(p) p.id).ToArray
            unit.PresetData(CSByte(id)) = SimulatedUnit.CopyAdau(unit.Config.adau)
            unit.AddLog("Preset " & id & " saved: " & name)
            unit.Changed(NEO_DATA_VERSIONS.feo_current)
        End Sub

        Public Sub foSetPresetRemove(ByVal id As SByte)
            If Device Is Nothing OrElse unit.Config.presets Is Nothing Then Return
            If Not unit.Config.presets.Any(Function(p) p.id = id) Then Return
            unit.Config.presets = unit.Config.presets.Where(Function(p) p.id <> id).ToArray
            unit.PresetData.Remove(id)
            unit.AddLog("Preset " & id & " removed")
            unit.Changed(NEO_DATA_VERSIONS.feo_current)
        End Sub

        ''' <summary>Loads a preset's audio settings; -1 loads the factory (Default) ones.</summary>
        Public Sub foSetLoadPreset(ByVal id As SByte)
            If Device Is Nothing Then Return
            If id = -1 Then
                unit.FactoryAudioSettings()
            ElseIf unit.PresetData.ContainsKey(id) Then
                unit.Config.adau = SimulatedUnit.CopyAdau(unit.PresetData(id))
            Else
                Return
            End If
            unit.AddLog("Preset " & id & " loaded")
            unit.Changed(NEO_DATA_VERSIONS.ADAU, NEO_DATA_VERSIONS.feo_current)
        End Sub

#End Region

#Region " Meters and measurements "

        Private vumetersOn As Boolean
        Private ampMeasuring As Boolean

        ''' <summary>
        ''' The unit's meters, computed from its state, while they are read (foGetCobranetVumeters or
        ''' the amplifier supervision readings); empty otherwise.
        ''' </summary>
        Public ReadOnly Property Vumeters As sNEO240EN_VUMETERS
            Get
                If Device Is Nothing OrElse Not (vumetersOn OrElse ampMeasuring) Then Return New sNEO240EN_VUMETERS
                Return unit.ComputeVumeters()
            End Get
        End Property

        Public ReadOnly Property CobranetVumeters As sNEO240EN_COBRANET_VUMETERS
            Get
                If Device Is Nothing OrElse Not vumetersOn Then Return New sNEO240EN_COBRANET_VUMETERS
                Return New sNEO240EN_COBRANET_VUMETERS With {.inputPeak = Enumerable.Repeat(SimulatedUnit.SILENCE_DB, 16).ToArray}
            End Get
        End Property

        Public Sub foGetCobranetVumeters()
            If Device IsNot Nothing Then vumetersOn = True
        End Sub

        Public Sub foGetStopVumetersRead()
            vumetersOn = False
            ampMeasuring = False
        End Sub

        ''' <summary>Starts (any period above 0) or stops (0) the amplifier supervision readings.</summary>
        Public Sub foGetAmpSupervisionData(ByVal period As Integer)
            If Device Is Nothing Then Return
            ampMeasuring = (period > 0)
            If ampMeasuring Then Post(Sub() RaiseEvent amp_supervisor_new_data())
        End Sub

        Public ReadOnly Property ampSupervisionData As sNEO240EN_AMP_SUPERVISION_DATA
            Get
                If Device Is Nothing Then Return New sNEO240EN_AMP_SUPERVISION_DATA
                Return unit.ComputeAmpData(ampMeasuring)
            End Get
        End Property

#End Region

    End Class

    Partial Friend Class SimulatedUnit

        Public Const SILENCE_DB As Single = -100
        Private Const LINE_VOLTAGE As Single = 100
        Private Const MAINS_VOLTAGE As Single = 230
        Private Const IDLE_POWER As Single = 40

        Public ReadOnly PresetData As New Dictionary(Of SByte, NEO240EN.sNEO240EN_ADAU)

        Private Sub FactoryAudio()
            FactoryAudioSettings()
            PresetData.Clear()
            Config.presets = New NEO240EN.sT_PRESET() {}
            ' Eight channels, as the windows read them; those past the unit's outputs are unused.
            Dim n As Integer = 8
            With Config.ampSupervisionConfig
                .chEnable = Enumerable.Repeat(True, n).ToArray
                .lineZmeasEnable = Enumerable.Repeat(False, n).ToArray
                .zNominal = Enumerable.Repeat(100.0F, n).ToArray
            End With
            Config.power24V_active = True
            Config.power24V_ok = True
        End Sub

        ''' <summary>The factory DSP settings and routing (what the Default preset loads).</summary>
        Public Sub FactoryAudioSettings()
            Dim a As New NEO240EN.sNEO240EN_ADAU
            ' Outputs 1-8, record and monitor; output n takes input n while there are inputs.
            a.matrix.salida = New Byte(9) {}
            For o = 0 To 7
                If o < OutputsCount Then a.matrix.salida(o) = CByte(If(Master, o + 1, 1))
            Next
            ReDim a.inProc(7)
            For i = 0 To 7
                a.inProc(i).linGain = 1
                a.inProc(i).avc = New NEO240EN.sT_AVC With {.decayRate = 1, .maxAtt = 11, .maxGain = 0, .outputLvl = -3, .freezeLvl = -20}
                a.inProc(i).hardClip = New NEO240EN.sT_HARD_CLIP With {.hi = 1, .low = -1}
                a.inProc(i).eq_bar = FlatEq()
            Next
            ReDim a.outProc(7)
            For o = 0 To 7
                With a.outProc(o)
                    .loudness = New NEO240EN.sT_LOUDNESS With {.mainLevel_dB = -20, .loBoost_dB = 6, .hiBoost_dB = 3, .loFreq = 20, .hiFreq = 10000}
                    .limiter = New NEO240EN.sT_LIMITER With {.rms_tc = 100, .decay = 10, .threshold = 0}
                    .toneGen = New NEO240EN.sT_TONE_GEN With {.tone = 1000}
                    .hardClip = New NEO240EN.sT_HARD_CLIP With {.hi = 1, .low = -1}
                    .toneMix = New NEO240EN.sT_TONE_MIX With {.tone_signal_dB = -20, .audio_signal_dB = 0, .noise_signal_dB = -100}
                    .filter = New NEO240EN.sT_FILTER With {.type = 164, .freq = 100, .gain = 0, .Q_Slope = 0.7}
                    .eq_bar = FlatEq()
                    .linearGainOut = 1
                End With
            Next
            a.noiseType = 1
            a.prioIn = New NEO240EN.sT_PRIO_IN With {.linearGain = 1, .volume_dB = 0}
            a.recordOut = New NEO240EN.sT_RECORD_OUT With {.routed = False, .volume_dB = 0}
            a.monitorOut = New NEO240EN.sT_MONITOR_OUT With {.toneFreq = 1000, .volume_dB = -20, .softClip = 1}
            Config.adau = a
        End Sub

        Private Shared Function FlatEq() As NEO240EN.sT_EQ_BAR()
            Dim freqs() As UInteger = {63, 160, 400, 1000, 2500, 6300, 16000}
            Return freqs.Select(Function(f) New NEO240EN.sT_EQ_BAR With {.type = NEO240EN.BAR_EQ_TYPE.peakingEQ, .freq = f, .Q_Slope = 1}).ToArray
        End Function

        ''' <summary>A copy of the ADAU data that shares no array with the original.</summary>
        Public Shared Function CopyAdau(a As NEO240EN.sNEO240EN_ADAU) As NEO240EN.sNEO240EN_ADAU
            Dim c As NEO240EN.sNEO240EN_ADAU = a
            c.matrix.salida = CType(a.matrix.salida.Clone, Byte())
            c.inProc = CType(a.inProc.Clone, NEO240EN.sT_INPUT_PROC())
            For i = 0 To c.inProc.Length - 1
                c.inProc(i).eq_bar = CType(a.inProc(i).eq_bar.Clone, NEO240EN.sT_EQ_BAR())
            Next
            c.outProc = CType(a.outProc.Clone, NEO240EN.sT_OUTPUT_PROC())
            For o = 0 To c.outProc.Length - 1
                c.outProc(o).eq_bar = CType(a.outProc(o).eq_bar.Clone, NEO240EN.sT_EQ_BAR())
            Next
            Return c
        End Function

        ''' <summary>
        ''' The level of an output in dB before it is limited to 0: its tone generator and the noise
        ''' generator through the mixer, plus its volume; silence when muted or when neither plays (no
        ''' audio reaches the simulated inputs).
        ''' </summary>
        Private Function MixLevel(o As Integer) As Single
            If o >= OutputsCount Then Return SILENCE_DB
            With Config.adau.outProc(o)
                Dim power As Double = 0
                If .toneGen.enable Then power += Math.Pow(10, .toneMix.tone_signal_dB / 10)
                If Not .noiseMute AndAlso .toneMix.noise_signal_dB > SILENCE_DB Then power += Math.Pow(10, .toneMix.noise_signal_dB / 10)
                If .mute OrElse power = 0 Then Return SILENCE_DB
                Return CSng(Math.Max(SILENCE_DB, .vol + 10 * Math.Log10(power)))
            End With
        End Function

        ''' <summary>The DSP output level of an output in dBV (0 at most).</summary>
        Public Function OutputLevel(o As Integer) As Single
            Return Math.Min(0, MixLevel(o))
        End Function

        ''' <summary>The gain from DSP output to line in dB: 100 V line at 0 dBV, times the linear gain out.</summary>
        Private Function AmpGain(o As Integer) As Single
            Dim g As Single = Config.adau.outProc(o).linearGainOut
            If g <= 0 Then Return SILENCE_DB
            Return CSng(20 * Math.Log10(LINE_VOLTAGE * g))
        End Function

        ''' <summary>The amplifier output in dBV, up to the line voltage; silence with no signal.</summary>
        Private Function AmpLevel(o As Integer) As Single
            Dim level As Single = OutputLevel(o)
            If level <= SILENCE_DB Then Return SILENCE_DB
            Return CSng(Math.Max(SILENCE_DB, Math.Min(20 * Math.Log10(LINE_VOLTAGE), level + AmpGain(o))))
        End Function

        ''' <summary>True when the signal asks for more than the DSP or the amplifier can give.</summary>
        Private Function Clipping(o As Integer) As Boolean
            Dim level As Single = MixLevel(o)
            Return level > SILENCE_DB AndAlso (level > 0 OrElse OutputLevel(o) + AmpGain(o) > 20 * Math.Log10(LINE_VOLTAGE))
        End Function

        Private Function OutputVolts(o As Integer) As Single
            Dim level As Single = AmpLevel(o)
            If level <= SILENCE_DB Then Return 0
            Return CSng(Math.Pow(10, level / 20))
        End Function

        Public Function ComputeVumeters() As NEO240EN.sNEO240EN_VUMETERS
            Dim v As New NEO240EN.sNEO240EN_VUMETERS
            ReDim v.sense(7), v.inCh(7), v.outCh(7), v.adc_adau(7), v.adc_uC(7)
            Dim load As Single = 0
            For i = 0 To 7
                v.inCh(i) = New NEO240EN.sT_IN_METER With {.peakA = SILENCE_DB, .rmsA = SILENCE_DB, .peakB = SILENCE_DB}
                Dim level As Single = OutputLevel(i)
                Dim playing As Boolean = level > SILENCE_DB
                v.outCh(i) = New NEO240EN.sT_OUT_METER With {.peakA = If(playing, Math.Min(0, level + 3), SILENCE_DB), .rmsA = level, .rmsB = level,
                                                            .rmsBfilter = level, .actFlag = If(playing, CByte(1), CByte(0)), .actRatio = If(playing, 100, 0)}
                Dim volts As Single = OutputVolts(i)
                Dim z As Single = If(i < OutputsCount, Config.ampSupervisionConfig.zNominal(i), 0)
                v.sense(i) = New NEO240EN.sT_SENSE With {.readV = volts, .readI = If(z > 0, volts / z, 0), .readZ = If(volts > 0, z, 0)}
                If z > 0 Then load += volts * volts / z
                If playing AndAlso Config.adau.outProc(i).toneGen.enable Then v.toneDet += 1
            Next
            v.dc_on = {False, False}
            v.vBat = {27.2F, 27.2F}
            v.ac_mode = "230V"
            v.ac_F = {50, 50}
            v.ac_V = {MAINS_VOLTAGE, MAINS_VOLTAGE}
            Dim power As Single = IDLE_POWER + load / 2
            v.ac_P = {power, power}
            v.ac_I = {CInt(power / MAINS_VOLTAGE * 1000), CInt(power / MAINS_VOLTAGE * 1000)}
            Return v
        End Function

        ''' <summary>
        ''' The amplifier supervision readings (V, mA, ohms, dBV, gain in dB; status bits: 128 line OK
        ''' while measuring a supervised channel, 2 clipping, 32768 tone generator on).
        ''' </summary>
        Public Function ComputeAmpData(measuring As Boolean) As NEO240EN.sNEO240EN_AMP_SUPERVISION_DATA
            Dim d As New NEO240EN.sNEO240EN_AMP_SUPERVISION_DATA
            ReDim d.amp(1), d.ch(7)
            Dim vu As NEO240EN.sNEO240EN_VUMETERS = ComputeVumeters()
            For a = 0 To 1
                Dim used As Single = 0
                Dim clip As Boolean = False
                For o = a * 4 To a * 4 + 3
                    used = Math.Max(used, vu.sense(o).readV / LINE_VOLTAGE * 100)
                    clip = clip OrElse Clipping(o)
                Next
                d.amp(a) = New NEO240EN.sT_AMP_DATA With {.readyA = True, .readyB = True, .temp = 30 + used / 5, .overload = If(clip, 100, 0)}
            Next
            For o = 0 To 7
                If o >= OutputsCount Then Continue For
                Dim s As NEO240EN.sT_SENSE = vu.sense(o)
                Dim flags As Integer = 0
                If Config.ampSupervisionConfig.chEnable(o) AndAlso measuring Then flags = flags Or 128
                If Clipping(o) Then flags = flags Or 2
                If Config.adau.outProc(o).toneGen.enable Then flags = flags Or 32768
                With d.ch(o)
                    .statusFlags = CUShort(flags)
                    .vSense = s.readV : .vSense_mean = s.readV
                    .iSense = s.readI * 1000 : .iSense_mean = s.readI * 1000
                    .zSense = If(Config.ampSupervisionConfig.lineZmeasEnable(o), Config.ampSupervisionConfig.zNominal(o), 0)
                    .zSense_mean = .zSense
                    .dspOut = OutputLevel(o) : .dspOut_mean = .dspOut
                    .ampOut = AmpLevel(o) : .ampOut_mean = .ampOut
                    .currGain = AmpGain(o) : .currGain_mean = .currGain
                    .accuracy = If(measuring, 100, 0)
                End With
            Next
            Return d
        End Function

    End Class

End Namespace
