' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' Zones: the zone manager (sources, CobraNet and hidden sources, outputs, zones, backups,
' broadcast), the extension's view of it (zm_ex), the Flexnet links between a master and its
' extensions, and the zone calls a Sime controller makes. A linked extension's zone commands act
' on its master's zone manager, where its outputs live.
Imports System.IO
Imports System.Net

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        Public Event evEMGStatusChanged(ByVal senderIp As String, ByVal active As Boolean)
        Public Event evSimeZoneRoutingChanged(ByVal senderIp As String, ByVal zoneId() As UShort, ByVal neoSources() As Byte, ByVal zonesRoutingChangedSimeSources() As UShort)
        Public Event evSimeZoneGainChanged(ByVal senderIp As String, ByVal zoneId() As UShort, ByVal zoneGain() As SByte)

        Public Enum ZM_SOURCE_PRIO_LEVELS As Byte
            ZERO = 0
            PA = 1
            PA_PLUS = 2
            MSG = 3
            MSG_PLUS = 4
            ACSI = 5
            ACSI_PLUS = 6
            PTT = 7
            PTT_PLUS = 8
        End Enum

#Region " Types "

        Public Structure sT_SOURCE_STATUS
            Public id As UShort
            Public gain As SByte
            Public mute As Boolean
            Public enhancer As Boolean
            Public equalizer As Boolean
            Public eventId As Byte
            Public name As String
            Public desc As String
        End Structure

        Public Structure sT_SOURCE_CN_STATUS
            Public id As UShort
            Public simeId As UShort
            Public gain As SByte
            Public mute As Boolean
            Public permanent As Boolean
            Public prioLevel As ZM_SOURCE_PRIO_LEVELS
            Public cn_bundle As UShort
            Public cn_channel As Byte
            Public eventId As Byte
            Public name As String
            Public desc As String
            Public hidden As Boolean
            Public linked As Boolean
        End Structure

        Public Structure sT_OUTPUT_STATUS
            Public id As UShort
            Public zone As UShort
            Public source As UShort
            Public localGain As SByte
            Public zoneGain As SByte
            Public gain As SByte
            Public mute As Boolean
            Public loudness As Boolean
            Public equalizer As Boolean
            Public emgActive As Boolean
            Public fltActive As Boolean
            Public isBackupCh As Boolean
            Public swicthedToBkp As Boolean
            Public errorBkpSwitch As Boolean
            Public bkpChannel As UShort
            Public name As String
            Public desc As String
        End Structure

        Public Structure sT_ZONE_STATUS
            Public id As UShort
            Public size As UShort
            Public source As UShort
            Public effectiveSource As UShort
            Public gain As SByte
            Public mute As Boolean
            Public disarmed As Boolean
            Public pttRouted As Boolean
            Public emgActive As Boolean
            Public fltActive As Boolean
            Public acsiSource As Byte
            Public eventId As Byte
            Public name As String
            Public desc As String
        End Structure

        Public Structure sT_CN_BROADCAST
            Public enable As Boolean
            Public dinamic As Boolean
            Public bundle As UShort
            Public disabledSources() As Byte
        End Structure

        Public Structure sNEO240EN_ZM
            Public sources() As sT_SOURCE_STATUS
            Public sources_cn() As sT_SOURCE_CN_STATUS
            Public outputs() As sT_OUTPUT_STATUS
            Public zones() As sT_ZONE_STATUS
            Public cnBroadcast As sT_CN_BROADCAST
        End Structure

        Public Structure sT_ZM_EX_OUTPUT
            Public src_id As UShort
            Public src_gain As SByte
            Public src_mute As Boolean
            Public src_cn_bundle As UShort
            Public src_cn_channel As Byte
            Public src_simeId As UShort
            Public zone_id As UShort
            Public zone_gain As SByte
            Public zone_mute As Boolean
            Public localId As UShort
            Public outputId As UShort
            Public gain As SByte
            Public mute As Boolean
            Public loudness As Boolean
            Public equalizer As Boolean
            Public emgActive As Boolean
            Public fltActive As Boolean
            Public errorLineA As Boolean
            Public errorLineB As Boolean
            Public errorLineOpenC As Boolean
            Public errorLineShortC As Boolean
            Public errorZMeas As Boolean
            Public errorAmp As Boolean
            Public isBackupCh As Boolean
            Public bkpChannel As UShort
            Public swicthedToBkp As Boolean
            Public errorBkpSwitch As Boolean
            Public prio_gain As SByte
            Public prio_modeMuteOverride As Boolean
            Public prio_modeVolOverride As Boolean
            Public prio_modeVolOffset As Boolean
        End Structure

        Public Structure sNEO240EN_ZM_EX
            Public outputs() As sT_ZM_EX_OUTPUT
            Public prioInVol As SByte
            Public prioInActive As Boolean
        End Structure

        Public Structure sNEO240EN_FLEXNET_SLAVES_INFO
            Public id As Byte
            Public modelo As String
            Public modelCode As NEO_DEVICE_MODELS
            Public serial As String
            Public so_ver As String
            Public ap_ver As String
            Public IP() As Byte
            Public Gateway() As Byte
            Public Submask() As Byte
            Public MAC() As Byte
            Public firstOutputId As UShort
            Public outputsCount As UShort
            Public missing As Boolean
        End Structure

        Public Structure sNEO240EN_FLEXNET_LINK_MONITOR_NODE
            Public pingErr As UShort
            Public rxUni As UInteger
            Public rxBro As UInteger
            Public txUni As UInteger
            Public txBro As UInteger
        End Structure

        Public Structure sNEO240EN_ECI
            Public generalEciEntryPoint As UShort
        End Structure

        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public zm As sNEO240EN_ZM
            Public zm_ex As sNEO240EN_ZM_EX
            Public flexnetSlaves() As sNEO240EN_FLEXNET_SLAVES_INFO
            Public eci As sNEO240EN_ECI
        End Structure

#End Region

#Region " Where the zone manager lives "

        ''' <summary>
        ''' The unit that holds the zone manager this object's commands act on: the master of a
        ''' linked extension, else the connected unit. Nothing when not connected.
        ''' </summary>
        Private Function Zm() As SimulatedUnit
            If Device Is Nothing Then Return Nothing
            Return unit.ZoneHost
        End Function

        ''' <summary>An output id as the zone manager knows it (an extension passes its local id).</summary>
        Private Function ZmOutput(id As Integer) As Integer
            If unit.Master OrElse unit.ZoneHost Is unit Then Return id
            Return unit.FirstOutputId + id - 1
        End Function

        Private Sub ZmChanged(z As SimulatedUnit, what As String, ParamArray touched() As NEO_DATA_VERSIONS)
            z.AddLog(what)
            If Not z.Master Then touched = touched.Concat({NEO_DATA_VERSIONS.ZoneMgr_Extended}).ToArray
            z.Changed(touched)
        End Sub

#End Region

#Region " Zones "

        Public Sub foGetZonesCount(ByRef count As UShort)
            Dim z As SimulatedUnit = Zm()
            count = If(z Is Nothing OrElse z.Config.zm.zones Is Nothing, 0US, CUShort(z.Config.zm.zones.Length))
        End Sub

        Public Sub foSetAddZones(ByVal count As UShort)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse count = 0 Then Return
            Dim list As List(Of sT_ZONE_STATUS) = z.Config.zm.zones.ToList
            For i = 1 To count
                Dim id As UShort = CUShort(list.Count + 1)
                list.Add(New sT_ZONE_STATUS With {.id = id, .name = "Zone " & id, .desc = ""})
            Next
            z.Config.zm.zones = list.ToArray
            z.RecomputeZones()
            ZmChanged(z, count & " zones added", NEO_DATA_VERSIONS.GroupsData)
        End Sub

        ''' <summary>Deletes zones; the others are renumbered 1..N and their outputs follow.</summary>
        Public Sub foSetDeleteZone(ByVal ids() As UShort)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse ids Is Nothing Then Return
            Dim renumber As New Dictionary(Of UShort, UShort)
            Dim kept As New List(Of sT_ZONE_STATUS)
            For Each zone In z.Config.zm.zones
                If ids.Contains(zone.id) Then Continue For
                renumber(zone.id) = CUShort(kept.Count + 1)
                zone.id = CUShort(kept.Count + 1)
                kept.Add(zone)
            Next
            z.Config.zm.zones = kept.ToArray
            Dim routes = z.SimeRoutes.Where(Function(r) renumber.ContainsKey(r.Key)).ToList
            z.SimeRoutes.Clear()
            For Each r In routes
                z.SimeRoutes(renumber(r.Key)) = r.Value
            Next
            For o = 0 To z.Config.zm.outputs.Length - 1
                Dim old As UShort = z.Config.zm.outputs(o).zone
                z.Config.zm.outputs(o).zone = If(renumber.ContainsKey(old), renumber(old), 0US)
            Next
            z.RecomputeZones()
            ZmChanged(z, "Zones deleted: " & String.Join(",", ids), NEO_DATA_VERSIONS.GroupsData)
        End Sub

        ''' <summary>The outputs of a zone; each leaves the zone it was in.</summary>
        Public Sub foSetZoneComposition(ByVal zone As UShort, ByVal outputs() As UShort)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse z.ZoneIndex(zone) < 0 Then Return
            If outputs Is Nothing Then outputs = {}
            For o = 0 To z.Config.zm.outputs.Length - 1
                With z.Config.zm.outputs(o)
                    If outputs.Contains(.id) Then
                        .zone = zone
                    ElseIf .zone = zone Then
                        .zone = 0
                    End If
                End With
            Next
            z.RecomputeZones()
            ZmChanged(z, "Zone " & zone & " outputs: " & String.Join(",", outputs), NEO_DATA_VERSIONS.GroupsData)
        End Sub

        Public Sub foSetAddChToZone(ByVal zone As UShort, ByVal output As UShort)
            SetOutput(output, "added to zone " & zone, Sub(ByRef o As sT_OUTPUT_STATUS) o.zone = zone)
        End Sub

        Public Sub foSetRemoveChFromZone(ByVal output As UShort)
            SetOutput(output, "removed from its zone", Sub(ByRef o As sT_OUTPUT_STATUS) o.zone = 0)
        End Sub

        Public Sub foSetZoneManagerFactoryReset()
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            Dim slaves() As sNEO240EN_FLEXNET_SLAVES_INFO = z.Config.flexnetSlaves
            Dim eci As sNEO240EN_ECI = z.Config.eci
            z.FactoryZones(True)
            z.Config.flexnetSlaves = slaves
            z.Config.eci = eci
            z.Renumber()
            ZmChanged(z, "Zone manager factory reset", NEO_DATA_VERSIONS.GroupsData, NEO_DATA_VERSIONS.SoundData)
        End Sub

        Private Delegate Sub ZoneChange(ByRef zone As sT_ZONE_STATUS)

        Private Function SetZone(id As Integer, what As String, change As ZoneChange) As SimulatedUnit
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return Nothing
            Dim i As Integer = z.ZoneIndex(id)
            If i < 0 Then Return Nothing
            change(z.Config.zm.zones(i))
            z.RecomputeZones()
            ZmChanged(z, "Zone " & id & ": " & what, NEO_DATA_VERSIONS.GroupsData)
            Return z
        End Function

        Public Sub foSetZoneVolume(ByVal zone As UShort, ByVal volume As Integer, ByVal wait As Boolean)
            Dim v As SByte = CSByte(Math.Max(-100, Math.Min(12, volume)))
            Dim z As SimulatedUnit = SetZone(zone, "volume " & v & " dB", Sub(ByRef s As sT_ZONE_STATUS) s.gain = v)
            If z IsNot Nothing Then z.SimeGainChanged({zone})
        End Sub

        Public Sub foSetZoneVolume(ByVal zones() As UShort, ByVal volumes() As SByte, ByVal wait As Boolean)
            If zones Is Nothing OrElse volumes Is Nothing Then Return
            For i = 0 To Math.Min(zones.Length, volumes.Length) - 1
                foSetZoneVolume(zones(i), volumes(i), wait)
            Next
        End Sub

        Public Sub foSetZoneMute(ByVal zone As UShort, ByVal mute As Boolean, ByVal wait As Boolean)
            SetZone(zone, If(mute, "mute", "unmute"), Sub(ByRef s As sT_ZONE_STATUS) s.mute = mute)
        End Sub

        Public Sub foSetZoneRoute(ByVal zone As UShort, ByVal source As UShort, ByVal wait As Boolean)
            Dim z As SimulatedUnit = SetZone(zone, "source " & source, Sub(ByRef s As sT_ZONE_STATUS) s.source = source)
            If z IsNot Nothing Then z.SimeRoutingChanged({zone})
        End Sub

        Public Sub foSetZoneExtraInfo(ByVal zone As UShort, ByVal name As String, ByVal desc As String)
            SetZone(zone, "name " & name, Sub(ByRef s As sT_ZONE_STATUS)
                                                s.name = If(name, "")
                                                s.desc = If(desc, "")
                                            End Sub)
        End Sub

        Public Sub foSetZoneDisarm(ByVal zone As UShort, ByVal disarm As Boolean, ByVal wait As Boolean)
            Dim z As SimulatedUnit = SetZone(zone, If(disarm, "disarmed", "armed"), Sub(ByRef s As sT_ZONE_STATUS) s.disarmed = disarm)
            If z IsNot Nothing Then z.AddLog("Zone " & zone & If(disarm, " disarmed", " armed"), "logDIS.bin")
        End Sub

#End Region

#Region " Sources "

        Private Delegate Sub SourceChange(ByRef s As sT_SOURCE_STATUS)
        Private Delegate Sub CnSourceChange(ByRef s As sT_SOURCE_CN_STATUS)

        ''' <summary>Changes a local source (ids 1..8) or a CobraNet / hidden source.</summary>
        Private Sub SetSource(id As Integer, what As String, local As SourceChange, cn As CnSourceChange)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(z.Config.zm.sources, Function(s) s.id = id)
            If i >= 0 AndAlso local IsNot Nothing Then
                local(z.Config.zm.sources(i))
            Else
                i = Array.FindIndex(z.Config.zm.sources_cn, Function(s) s.id = id)
                If i < 0 OrElse cn Is Nothing Then Return
                cn(z.Config.zm.sources_cn(i))
            End If
            z.RecomputeZones()
            ZmChanged(z, "Source " & id & ": " & what, NEO_DATA_VERSIONS.SoundData)
        End Sub

        Public Sub foSetSourceVolume(ByVal id As UShort, ByVal volume As Integer, ByVal wait As Boolean)
            Dim v As SByte = CSByte(Math.Max(-100, Math.Min(12, volume)))
            SetSource(id, "volume " & v & " dB", Sub(ByRef s As sT_SOURCE_STATUS) s.gain = v, Sub(ByRef s As sT_SOURCE_CN_STATUS) s.gain = v)
        End Sub

        Public Sub foSetSourceMute(ByVal id As UShort, ByVal mute As Boolean, ByVal wait As Boolean)
            SetSource(id, If(mute, "mute", "unmute"), Sub(ByRef s As sT_SOURCE_STATUS) s.mute = mute, Sub(ByRef s As sT_SOURCE_CN_STATUS) s.mute = mute)
        End Sub

        Public Sub foSetSourceEnhancer(ByVal id As UShort, ByVal enable As Boolean, ByVal wait As Boolean)
            SetSource(id, "enhancer " & If(enable, "on", "off"), Sub(ByRef s As sT_SOURCE_STATUS) s.enhancer = enable, Nothing)
        End Sub

        Public Sub foSetSourceEqualizer(ByVal id As UShort, ByVal enable As Boolean, ByVal wait As Boolean)
            SetSource(id, "equalizer " & If(enable, "on", "off"), Sub(ByRef s As sT_SOURCE_STATUS) s.equalizer = enable, Nothing)
        End Sub

        Public Sub foSetSourceExtraInfo(ByVal id As UShort, ByVal name As String, ByVal desc As String)
            SetSource(id, "name " & name,
                      Sub(ByRef s As sT_SOURCE_STATUS)
                          s.name = If(name, "")
                          s.desc = If(desc, "")
                      End Sub,
                      Sub(ByRef s As sT_SOURCE_CN_STATUS)
                          s.name = If(name, "")
                          s.desc = If(desc, "")
                      End Sub)
        End Sub

        ''' <summary>A new CobraNet source (ids 9..99, at most 56).</summary>
        Public Sub foAddCobranetSource(ByVal bundle As UShort, ByVal channel As Byte, ByVal name As String, ByVal desc As String, ByVal wait As Boolean)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            Dim used As List(Of UShort) = z.Config.zm.sources_cn.Select(Function(s) s.id).ToList
            If used.Where(Function(id) id < 100).Count >= SimulatedUnit.MAX_CN_SOURCES Then Return
            Dim newId As UShort = 9
            While used.Contains(newId)
                newId += 1US
            End While
            Dim list As List(Of sT_SOURCE_CN_STATUS) = z.Config.zm.sources_cn.ToList
            list.Add(New sT_SOURCE_CN_STATUS With {.id = newId, .cn_bundle = bundle, .cn_channel = channel, .name = If(name, ""), .desc = If(desc, ""), .prioLevel = ZM_SOURCE_PRIO_LEVELS.PA})
            z.Config.zm.sources_cn = list.OrderBy(Function(s) s.id).ToArray
            ZmChanged(z, "CobraNet source " & newId & " added", NEO_DATA_VERSIONS.SoundData)
        End Sub

        Public Sub foEditCobranetSource(ByVal id As UShort, ByVal bundle As UShort, ByVal channel As Byte, ByVal wait As Boolean)
            SetSource(id, "bundle " & bundle & " channel " & channel, Nothing,
                      Sub(ByRef s As sT_SOURCE_CN_STATUS)
                          s.cn_bundle = bundle
                          s.cn_channel = channel
                      End Sub)
        End Sub

        Public Sub foRemoveCobranetSource(ByVal id As Byte, ByVal wait As Boolean)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse Not z.Config.zm.sources_cn.Any(Function(s) s.id = id) Then Return
            z.Config.zm.sources_cn = z.Config.zm.sources_cn.Where(Function(s) s.id <> id).ToArray
            For i = 0 To z.Config.zm.zones.Length - 1
                If z.Config.zm.zones(i).source = id Then z.Config.zm.zones(i).source = 0
            Next
            z.RecomputeZones()
            ZmChanged(z, "CobraNet source " & id & " removed", NEO_DATA_VERSIONS.SoundData, NEO_DATA_VERSIONS.GroupsData)
        End Sub

        ''' <summary>The broadcast of the unit's own sources on a CobraNet bundle.</summary>
        Public Sub foSetSourcesBroacast(ByVal enable As Boolean, ByVal dinamic As Boolean, ByVal bundle As UShort, ByVal disabledSources() As Byte)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            z.Config.zm.cnBroadcast = New sT_CN_BROADCAST With {.enable = enable, .dinamic = dinamic, .bundle = bundle,
                                                                .disabledSources = If(disabledSources, New Byte() {}).ToArray}
            ZmChanged(z, "Sources broadcast " & If(enable, "on bundle " & bundle, "off"), NEO_DATA_VERSIONS.SoundData)
        End Sub

#End Region

#Region " Outputs "

        Private Delegate Sub OutputStatusChange(ByRef o As sT_OUTPUT_STATUS)

        Private Sub SetOutput(id As Integer, what As String, change As OutputStatusChange)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(z.Config.zm.outputs, Function(o) o.id = ZmOutput(id))
            If i < 0 Then Return
            change(z.Config.zm.outputs(i))
            z.RecomputeZones()
            ZmChanged(z, "Output " & ZmOutput(id) & ": " & what, NEO_DATA_VERSIONS.GroupsData)
        End Sub

        ''' <summary>The output's total gain (its own gain plus its zone's), as the zone manager sends it.</summary>
        Public Sub foSetOutputVolume(ByVal id As UShort, ByVal volume As Integer, ByVal wait As Boolean)
            Dim v As SByte = CSByte(Math.Max(-100, Math.Min(12, volume)))
            SetOutput(id, "volume " & v & " dB", Sub(ByRef o As sT_OUTPUT_STATUS) o.localGain = CSByte(v - o.zoneGain))
        End Sub

        Public Sub foSetOutputMute(ByVal id As UShort, ByVal mute As Boolean, ByVal wait As Boolean)
            SetOutput(id, If(mute, "mute", "unmute"), Sub(ByRef o As sT_OUTPUT_STATUS) o.mute = mute)
        End Sub

        Public Sub foSetOutputLoudness(ByVal id As UShort, ByVal enable As Boolean, ByVal wait As Boolean)
            SetOutput(id, "loudness " & If(enable, "on", "off"), Sub(ByRef o As sT_OUTPUT_STATUS) o.loudness = enable)
        End Sub

        Public Sub foSetOutputEqualizer(ByVal id As UShort, ByVal enable As Boolean, ByVal wait As Boolean)
            SetOutput(id, "equalizer " & If(enable, "on", "off"), Sub(ByRef o As sT_OUTPUT_STATUS) o.equalizer = enable)
        End Sub

        Public Sub foSetOutputExtraInfo(ByVal id As UShort, ByVal name As String, ByVal desc As String)
            SetOutput(id, "name " & name, Sub(ByRef o As sT_OUTPUT_STATUS)
                                              o.name = If(name, "")
                                              o.desc = If(desc, "")
                                          End Sub)
        End Sub

        ''' <summary>Makes an output a backup channel; it leaves its zone.</summary>
        Public Sub foSetOutputAsBackup(ByVal id As UShort)
            SetOutput(id, "is a backup channel", Sub(ByRef o As sT_OUTPUT_STATUS)
                                                     o.isBackupCh = True
                                                     o.zone = 0
                                                     o.bkpChannel = 0
                                                 End Sub)
        End Sub

        ''' <summary>An output stops being a backup channel; no output keeps it as its backup.</summary>
        Public Sub foSetClearBackupChannel(ByVal id As UShort, ByVal wait As Boolean)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            For i = 0 To z.Config.zm.outputs.Length - 1
                If z.Config.zm.outputs(i).bkpChannel = ZmOutput(id) Then z.Config.zm.outputs(i).bkpChannel = 0
            Next
            SetOutput(id, "is no backup channel", Sub(ByRef o As sT_OUTPUT_STATUS) o.isBackupCh = False)
        End Sub

        ''' <summary>The backup channel of an output (0 = none); it must be a backup channel.</summary>
        Public Sub foSetBackupChannel(ByVal id As UShort, ByVal backup As UShort, ByVal wait As Boolean)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            If backup <> 0 AndAlso Not z.Config.zm.outputs.Any(Function(o) o.id = ZmOutput(backup) AndAlso o.isBackupCh) Then Return
            Dim b As UShort = If(backup = 0, 0US, CUShort(ZmOutput(backup)))
            SetOutput(id, "backup channel " & b, Sub(ByRef o As sT_OUTPUT_STATUS) o.bkpChannel = b)
        End Sub

#End Region

#Region " Extra info files "

        Private Const ZM_INFO_HEADER As String = "# NEO zone manager extra info, stand-in format: kind, id, name, description (tab separated)"

        ''' <summary>Writes the names and descriptions of sources, outputs and zones.</summary>
        Public Sub foEncodeZoneManagerExtraInfo(ByVal zm As sNEO240EN_ZM, ByVal path As String)
            Dim lines As New List(Of String) From {ZM_INFO_HEADER}
            For Each s In If(zm.sources, {})
                lines.Add(String.Join(vbTab, "source", s.id, Clean(s.name), Clean(s.desc)))
            Next
            For Each s In If(zm.sources_cn, {})
                lines.Add(String.Join(vbTab, "source", s.id, Clean(s.name), Clean(s.desc)))
            Next
            For Each o In If(zm.outputs, {})
                lines.Add(String.Join(vbTab, "output", o.id, Clean(o.name), Clean(o.desc)))
            Next
            For Each zone In If(zm.zones, {})
                lines.Add(String.Join(vbTab, "zone", zone.id, Clean(zone.name), Clean(zone.desc)))
            Next
            File.WriteAllLines(path, lines)
        End Sub

        Private Shared Function Clean(s As String) As String
            Return If(s, "").Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        Public Sub foImportZoneManagerExtraInfo(ByVal path As String)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse Not File.Exists(path) Then Return
            Dim lines() As String = File.ReadAllLines(path)
            If lines.Length = 0 OrElse lines(0) <> ZM_INFO_HEADER Then Return
            For Each line In lines.Skip(1)
                Dim f() As String = line.Split(ControlChars.Tab)
                Dim id As UShort
                If f.Length < 4 OrElse Not UShort.TryParse(f(1), id) Then Continue For
                Select Case f(0)
                    Case "source"
                        Dim i As Integer = Array.FindIndex(z.Config.zm.sources, Function(s) s.id = id)
                        If i >= 0 Then
                            z.Config.zm.sources(i).name = f(2) : z.Config.zm.sources(i).desc = f(3)
                        Else
                            i = Array.FindIndex(z.Config.zm.sources_cn, Function(s) s.id = id)
                            If i >= 0 Then z.Config.zm.sources_cn(i).name = f(2) : z.Config.zm.sources_cn(i).desc = f(3)
                        End If
                    Case "output"
                        Dim i As Integer = Array.FindIndex(z.Config.zm.outputs, Function(o) o.id = id)
                        If i >= 0 Then z.Config.zm.outputs(i).name = f(2) : z.Config.zm.outputs(i).desc = f(3)
                    Case "zone"
                        Dim i As Integer = z.ZoneIndex(id)
                        If i >= 0 Then z.Config.zm.zones(i).name = f(2) : z.Config.zm.zones(i).desc = f(3)
                End Select
            Next
            ZmChanged(z, "Zone manager extra info imported", NEO_DATA_VERSIONS.GroupsData, NEO_DATA_VERSIONS.SoundData)
        End Sub

#End Region

#Region " Extension "

        Public Sub foSetPrioInVolume(ByVal volume As SByte)
            If Device Is Nothing Then Return
            unit.Config.zm_ex.prioInVol = volume
            unit.RecomputeExtension()
            ZmChanged(unit, "Prio input volume " & volume & " dB", NEO_DATA_VERSIONS.ZoneMgr_Extended)
        End Sub

        ''' <summary>
        ''' The priority settings of one of this extension's outputs (local id); modeOn says whether
        ''' any of the three modes is on.
        ''' </summary>
        Public Sub foSetOutputPrioConfig(ByVal output As Byte, ByVal modeOn As Boolean, ByVal muteOverride As Boolean,
                                         ByVal volOverride As Boolean, ByVal volOffsetMode As Boolean, ByVal volOffset As SByte)
            If Device Is Nothing OrElse unit.Config.zm_ex.outputs Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.zm_ex.outputs, Function(o) o.localId = output)
            If i < 0 Then Return
            With unit.Config.zm_ex.outputs(i)
                .prio_modeMuteOverride = muteOverride
                .prio_modeVolOverride = volOverride
                .prio_modeVolOffset = volOffsetMode
                .prio_gain = volOffset
            End With
            ZmChanged(unit, "Output " & output & " priority settings", NEO_DATA_VERSIONS.ZoneMgr_Extended)
        End Sub

        ''' <summary>An extension leaves its master.</summary>
        Public Sub foSetUnlinkNeoExtension()
            If Device Is Nothing OrElse unit.Master Then Return
            Dim m As SimulatedUnit = unit.MasterUnit
            If m IsNot Nothing Then
                m.Unlink({unit.Address})
            Else
                unit.SetLink(Nothing, 0)
            End If
        End Sub

#End Region

#Region " Flexnet (master) "

        ''' <summary>
        ''' Links the extension units that answer in the range (the master's own network when no range
        ''' is given) and are not linked yet.
        ''' </summary>
        Public Sub foSetLaunchFlexnetDiscover()
            If Device Is Nothing OrElse Not unit.Master Then Return
            Dim ip() As Byte = unit.Config.ethConfig.ip
            foSetLaunchFlexnetDiscover(ip(0) & "." & ip(1) & "." & ip(2) & ".1", ip(0) & "." & ip(1) & "." & ip(2) & ".254")
        End Sub

        Public Sub foSetLaunchFlexnetDiscover(ByVal ipFrom As String, ByVal ipTo As String)
            If Device Is Nothing OrElse Not unit.Master Then Return
            Dim a, b As IPAddress
            If Not IPAddress.TryParse(If(ipFrom, ""), a) OrElse Not IPAddress.TryParse(If(ipTo, ""), b) Then Return
            Dim found As Integer = 0
            For Each u In SimulatedUnit.All.OrderBy(Function(x) SimulatedUnit.IpValue(x.Address))
                Dim v As Long = SimulatedUnit.IpValue(u.Address)
                If u.Master OrElse v < SimulatedUnit.IpValue(a.ToString) OrElse v > SimulatedUnit.IpValue(b.ToString) Then Continue For
                If u.MasterUnit IsNot Nothing Then Continue For
                If unit.Link(u.Address, u.Model) Then found += 1
            Next
            unit.AddLog("Flexnet discover " & ipFrom & " - " & ipTo & ": " & found & " linked")
            unit.Changed(NEO_DATA_VERSIONS.Am_neoFLEX_2_00, NEO_DATA_VERSIONS.GroupsData)
        End Sub

        Public Sub foSetAddFlexnetDevice(ByVal ip As String, ByVal model As NEO_DEVICE_MODELS)
            If Device Is Nothing OrElse Not unit.Master Then Return
            Dim a As IPAddress = Nothing
            If Not IPAddress.TryParse(If(ip, ""), a) Then Return
            If unit.Link(a.ToString, model) Then
                unit.AddLog("Flexnet device added: " & a.ToString)
                unit.Changed(NEO_DATA_VERSIONS.Am_neoFLEX_2_00, NEO_DATA_VERSIONS.GroupsData)
            End If
        End Sub

        Public Sub foSetUnlinkFlexnetDevice(ByVal ids() As Byte)
            If Device Is Nothing OrElse ids Is Nothing OrElse unit.Config.flexnetSlaves Is Nothing Then Return
            unit.Unlink(unit.Config.flexnetSlaves.Where(Function(s) ids.Contains(s.id)).Select(Function(s) SimulatedUnit.IpText(s.IP)).ToArray)
        End Sub

        Public Sub foSetUnlinkAllFlexnetDevices()
            If Device Is Nothing OrElse unit.Config.flexnetSlaves Is Nothing Then Return
            unit.Unlink(unit.Config.flexnetSlaves.Select(Function(s) SimulatedUnit.IpText(s.IP)).ToArray)
        End Sub

        Public Sub foSetGeneralECIEntryPoint(ByVal entry As UShort, ByVal wait As Boolean)
            If Device Is Nothing Then Return
            unit.Config.eci.generalEciEntryPoint = entry
            ZmChanged(unit, "ECI entry point " & entry, NEO_DATA_VERSIONS.Am_neoFLEX_2_00)
        End Sub

        Private Const FLEXNET_HEADER As String = "# NEO Flexnet configuration, stand-in format: id, model, IP, first output, outputs (tab separated)"

        Public Sub fEncodeFlexnetConfig(ByVal slaves() As sNEO240EN_FLEXNET_SLAVES_INFO, ByVal path As String)
            Dim lines As New List(Of String) From {FLEXNET_HEADER}
            For Each s In If(slaves, {})
                lines.Add(String.Join(vbTab, s.id, s.modelCode.ToString, SimulatedUnit.IpText(s.IP), s.firstOutputId, s.outputsCount))
            Next
            File.WriteAllLines(path, lines)
        End Sub

        ''' <summary>Replaces the linked devices by those of an exported configuration.</summary>
        Public Sub foImportFlexnetConfiguration(ByVal path As String)
            If Device Is Nothing OrElse Not unit.Master OrElse Not File.Exists(path) Then Return
            Dim lines() As String = File.ReadAllLines(path)
            If lines.Length = 0 OrElse lines(0) <> FLEXNET_HEADER Then Return
            If unit.Config.flexnetSlaves IsNot Nothing Then unit.Unlink(unit.Config.flexnetSlaves.Select(Function(s) SimulatedUnit.IpText(s.IP)).ToArray)
            For Each line In lines.Skip(1)
                Dim f() As String = line.Split(ControlChars.Tab)
                Dim model As NEO_DEVICE_MODELS
                Dim a As IPAddress = Nothing
                If f.Length < 5 OrElse Not [Enum].TryParse(f(1), model) OrElse Not IPAddress.TryParse(f(2), a) Then Continue For
                unit.Link(a.ToString, model)
            Next
            unit.AddLog("Flexnet configuration imported")
            unit.Changed(NEO_DATA_VERSIONS.Am_neoFLEX_2_00, NEO_DATA_VERSIONS.GroupsData)
        End Sub

        Private linkMonitor() As sNEO240EN_FLEXNET_LINK_MONITOR_NODE

        Public Sub foClearFlexnetPingMonitor()
            linkMonitor = Nothing
        End Sub

        ''' <summary>
        ''' One round of the link monitor: the master pings each linked device; a device that does not
        ''' answer (missing) counts a ping error.
        ''' </summary>
        Public Sub foGetFlexLinkMonitor()
            If Device Is Nothing OrElse unit.Config.flexnetSlaves Is Nothing Then Return
            Dim n As Integer = unit.Config.flexnetSlaves.Length
            If linkMonitor Is Nothing OrElse linkMonitor.Length <> n + 1 Then linkMonitor = New sNEO240EN_FLEXNET_LINK_MONITOR_NODE(n) {}
            For i = 0 To n
                Dim answers As Boolean = If(i = 0, unit.Master OrElse unit.MasterUnit IsNot Nothing, Not unit.Config.flexnetSlaves(i - 1).missing)
                With linkMonitor(i)
                    .txUni += 1UI : .txBro += 1UI
                    If answers Then
                        .rxUni += 1UI : .rxBro += 1UI
                    Else
                        .pingErr = CUShort(Math.Min(UShort.MaxValue, .pingErr + 1))
                    End If
                End With
            Next
        End Sub

        Public Sub foGetFlexLinkMonitorReadback(ByRef nodes() As sNEO240EN_FLEXNET_LINK_MONITOR_NODE)
            nodes = If(linkMonitor Is Nothing, Nothing, CType(linkMonitor.Clone, sNEO240EN_FLEXNET_LINK_MONITOR_NODE()))
        End Sub

#End Region

#Region " Sime control "

        Public Function FailureStatusActive(Optional ByVal zone As Integer = 0) As Boolean
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return False
            If zone = 0 Then Return z.Config.systemStatus.FLT_Active
            Dim i As Integer = z.ZoneIndex(zone)
            Return i >= 0 AndAlso z.Config.zm.zones(i).fltActive
        End Function

        Public Function DisarmStatusActive(Optional ByVal zone As Integer = 0) As Boolean
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return False
            If zone = 0 Then Return z.Config.systemStatus.DIS_Active
            Dim i As Integer = z.ZoneIndex(zone)
            Return i >= 0 AndAlso z.Config.zm.zones(i).disarmed
        End Function

        Public Function EmergencyStatusActive(ByVal zone As Integer) As Boolean
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return False
            Dim i As Integer = z.ZoneIndex(zone)
            Return i >= 0 AndAlso z.Config.zm.zones(i).emgActive
        End Function

        Private Function ZoneOf(zone As Integer) As sT_ZONE_STATUS
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse z.ZoneIndex(zone) < 0 Then Return New sT_ZONE_STATUS
            Return z.Config.zm.zones(z.ZoneIndex(zone))
        End Function

        Public Sub foGetZoneVolume(ByVal zone As UShort, ByRef volume As SByte)
            volume = ZoneOf(zone).gain
        End Sub

        Public Sub foGetZoneMute(ByVal zone As UShort, ByRef mute As Boolean)
            mute = ZoneOf(zone).mute
        End Sub

        ''' <summary>The zone's local source (the routed one while a local route is on) and the Sime source routed over it (0 when none).</summary>
        Public Sub foGetZoneSource(ByVal zone As UShort, ByRef localSource As UShort, ByRef simeSource As UShort)
            Dim s As sT_ZONE_STATUS = ZoneOf(zone)
            localSource = s.source
            simeSource = 0
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse s.effectiveSource = s.source Then Return
            Dim i As Integer = Array.FindIndex(z.Config.zm.sources_cn, Function(c) c.id = s.effectiveSource AndAlso c.hidden)
            If i >= 0 Then simeSource = z.Config.zm.sources_cn(i).simeId Else localSource = s.effectiveSource
        End Sub

        Public Sub foGetZoneExtraInfo(ByVal zone As UShort, ByRef name As String, ByRef desc As String)
            Dim s As sT_ZONE_STATUS = ZoneOf(zone)
            name = s.name
            desc = s.desc
        End Sub

        ''' <summary>The loudest output of the zone (silence when nothing plays).</summary>
        Public Sub foGetZoneVumeter(ByVal zone As UShort, ByRef level As SByte)
            level = CSByte(SimulatedUnit.SILENCE_DB)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing Then Return
            For Each o In z.Config.zm.outputs
                If o.zone = zone AndAlso o.id <= z.OutputsCount Then level = CSByte(Math.Max(level, z.OutputLevel(o.id - 1)))
            Next
        End Sub

        ''' <summary>
        ''' Routes a NEO source, or a Sime source carried on a CobraNet bundle / channel (kept as a
        ''' hidden source), over the zones.
        ''' </summary>
        Public Sub foSetZoneRouteFromSime(ByVal fromNeoSource As Boolean, ByVal sourceId As UShort, ByVal bundle As UShort, ByVal channel As Byte,
                                          ByVal prio As ZM_SOURCE_PRIO_LEVELS, ByVal permanent As Boolean, ByVal zones() As UShort, ByVal wait As Boolean)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse zones Is Nothing Then Return
            Dim routed As UShort = sourceId
            If Not fromNeoSource Then routed = z.HiddenSource(sourceId, bundle, channel, prio, permanent)
            For Each id In zones
                Dim i As Integer = z.ZoneIndex(id)
                If i >= 0 Then z.SimeRoutes(id) = routed
            Next
            z.RecomputeZones()
            ZmChanged(z, "Sime route of " & If(fromNeoSource, "NEO", "Sime") & " source " & sourceId & " to zones " & String.Join(",", zones),
                      NEO_DATA_VERSIONS.GroupsData, NEO_DATA_VERSIONS.SoundData)
            z.SimeRoutingChanged(zones)
        End Sub

        Public Sub foClearZoneRouteFromSime(ByVal zones() As UShort)
            Dim z As SimulatedUnit = Zm()
            If z Is Nothing OrElse zones Is Nothing Then Return
            For Each id In zones
                z.SimeRoutes.Remove(id)
            Next
            z.RecomputeZones()
            ZmChanged(z, "Sime route cleared on zones " & String.Join(",", zones), NEO_DATA_VERSIONS.GroupsData)
            z.SimeRoutingChanged(zones)
        End Sub

        ''' <summary>Raised by the unit for every client, as its Sime notifications.</summary>
        Friend Sub RaiseSimeRouting(zones() As UShort, neoSources() As Byte, simeSources() As UShort)
            Post(Sub() RaiseEvent evSimeZoneRoutingChanged(unit.Address, zones, neoSources, simeSources))
        End Sub

        Friend Sub RaiseSimeGain(zones() As UShort, gains() As SByte)
            Post(Sub() RaiseEvent evSimeZoneGainChanged(unit.Address, zones, gains))
        End Sub

        Friend Sub RaiseEmgStatus(active As Boolean)
            Post(Sub() RaiseEvent evEMGStatusChanged(unit.Address, active))
        End Sub

#End Region

    End Class

    Partial Friend Class SimulatedUnit

        Public Const MAX_CN_SOURCES As Integer = 56
        Private Shared ReadOnly SOURCE_NAMES() As String = {"Input 1", "Input 2", "Input 3", "Input 4", "Input 5", "Mic In", "Record In 1", "Record In 2"}

        ''' <summary>Zone id -> source routed over it by a Sime controller.</summary>
        Public ReadOnly SimeRoutes As New Dictionary(Of UShort, UShort)
        ''' <summary>For an extension: its master and its first output there.</summary>
        Public MasterUnit As SimulatedUnit
        Public FirstOutputId As Integer

        Friend Sub FactoryZones(Optional keepLinks As Boolean = False)
            If Not keepLinks AndAlso units IsNot Nothing Then
                For Each e In All().Where(Function(x) x.MasterUnit Is Me)
                    e.SetLink(Nothing, 0)
                Next
            End If
            If Not keepLinks AndAlso MasterUnit IsNot Nothing Then MasterUnit.Unlink({Address})
            SimeRoutes.Clear()
            Dim zm As New NEO240EN.sNEO240EN_ZM
            zm.sources = Enumerable.Range(1, 8).Select(Function(i) New NEO240EN.sT_SOURCE_STATUS With {.id = CUShort(i), .name = SOURCE_NAMES(i - 1), .desc = ""}).ToArray
            zm.sources_cn = New NEO240EN.sT_SOURCE_CN_STATUS() {}
            zm.cnBroadcast = New NEO240EN.sT_CN_BROADCAST With {.bundle = 0, .disabledSources = New Byte() {}}
            If Master Then
                ' One zone a local output, each playing the source of its number.
                zm.zones = Enumerable.Range(1, OutputsCount).Select(Function(i) New NEO240EN.sT_ZONE_STATUS With {
                    .id = CUShort(i), .source = CUShort(i), .name = "Zone " & i, .desc = ""}).ToArray
                zm.outputs = Enumerable.Range(1, OutputsCount).Select(Function(i) NewOutput(i, CUShort(i))).ToArray
            Else
                zm.zones = New NEO240EN.sT_ZONE_STATUS() {}
                zm.outputs = Enumerable.Range(1, OutputsCount).Select(Function(i) NewOutput(i, 0US)).ToArray
            End If
            Config.zm = zm
            Config.zm_ex = New NEO240EN.sNEO240EN_ZM_EX With {.prioInVol = 0, .outputs = New NEO240EN.sT_ZM_EX_OUTPUT(OutputsCount - 1) {}}
            For i = 0 To OutputsCount - 1
                Config.zm_ex.outputs(i).localId = CUShort(i + 1)
            Next
            Config.flexnetSlaves = New NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO() {}
            Config.eci.generalEciEntryPoint = If(Master, 1US, 0US)
            RecomputeZones()
        End Sub

        Private Shared Function NewOutput(id As Integer, zone As UShort) As NEO240EN.sT_OUTPUT_STATUS
            Return New NEO240EN.sT_OUTPUT_STATUS With {.id = CUShort(id), .zone = zone, .name = "Output " & id, .desc = ""}
        End Function

        ''' <summary>The unit whose zone manager this unit's zone commands act on.</summary>
        Public ReadOnly Property ZoneHost As SimulatedUnit
            Get
                If Not Master AndAlso MasterUnit IsNot Nothing Then Return MasterUnit
                Return Me
            End Get
        End Property

        Public Function ZoneIndex(id As Integer) As Integer
            If Config.zm.zones Is Nothing Then Return -1
            Return Array.FindIndex(Config.zm.zones, Function(z) z.id = id)
        End Function

        Private Function AnyZoneDisarmed() As Boolean
            Return Config.zm.zones IsNot Nothing AndAlso Config.zm.zones.Any(Function(z) z.disarmed)
        End Function

        ''' <summary>
        ''' What follows from the zones: sizes, effective sources, the outputs' zone gain and source,
        ''' emergency and fault flags; then the linked extensions' view and the override outputs.
        ''' </summary>
        Public Sub RecomputeZones()
            If Config.zm.zones Is Nothing Then Return
            For i = 0 To Config.zm.zones.Length - 1
                With Config.zm.zones(i)
                    Dim id As UShort = .id
                    .size = CUShort(Config.zm.outputs.Count(Function(o) o.zone = id))
                    .effectiveSource = If(SimeRoutes.ContainsKey(id), SimeRoutes(id), .source)
                    .emgActive = Config.systemStatus.EMG_Active AndAlso Not .disarmed
                    .fltActive = False
                End With
            Next
            For o = 0 To Config.zm.outputs.Length - 1
                With Config.zm.outputs(o)
                    Dim zi As Integer = ZoneIndex(.zone)
                    If zi >= 0 Then
                        .zoneGain = Config.zm.zones(zi).gain
                        .source = Config.zm.zones(zi).effectiveSource
                        .emgActive = Config.zm.zones(zi).emgActive
                    Else
                        .zoneGain = 0
                        .source = 0
                        .emgActive = False
                    End If
                    .gain = CSByte(Math.Max(-100, Math.Min(12, CInt(.localGain) + .zoneGain)))
                End With
            Next
            If Config.flexnetSlaves IsNot Nothing Then
                For Each s In Config.flexnetSlaves
                    Dim e As SimulatedUnit = Find(IpText(s.IP))
                    If e IsNot Nothing AndAlso e.MasterUnit Is Me Then
                        e.RecomputeExtension()
                        e.Changed(NEO240EN.NEO_DATA_VERSIONS.ZoneMgr_Extended)
                    End If
                Next
            End If
            RecomputeExtension()
            ' Override outputs follow the emergency of their zones; a new status is new GPIO data.
            If Config.gpio.ovZone IsNot Nothing Then
                Dim ovBefore() As Boolean = CType(Config.gpio.ovStatus.Clone, Boolean())
                ReadGpio()
                If Not ovBefore.SequenceEqual(Config.gpio.ovStatus) Then BumpVersion(NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION)
            End If
        End Sub

        ''' <summary>An extension's view of its outputs, from its master's zone manager when linked.</summary>
        Public Sub RecomputeExtension()
            If Master OrElse Config.zm_ex.outputs Is Nothing Then Return
            Dim host As SimulatedUnit = ZoneHost
            For i = 0 To Config.zm_ex.outputs.Length - 1
                With Config.zm_ex.outputs(i)
                    Dim gid As Integer = If(host Is Me, i + 1, FirstOutputId + i)
                    Dim oi As Integer = Array.FindIndex(host.Config.zm.outputs, Function(o) o.id = gid)
                    If oi < 0 Then Continue For
                    Dim out As NEO240EN.sT_OUTPUT_STATUS = host.Config.zm.outputs(oi)
                    .outputId = If(host Is Me, 0US, CUShort(gid))
                    .gain = out.gain : .mute = out.mute : .loudness = out.loudness : .equalizer = out.equalizer
                    .emgActive = out.emgActive : .fltActive = out.fltActive
                    .isBackupCh = out.isBackupCh : .bkpChannel = out.bkpChannel
                    .swicthedToBkp = out.swicthedToBkp : .errorBkpSwitch = out.errorBkpSwitch
                    .zone_id = out.zone
                    Dim zi As Integer = host.ZoneIndex(out.zone)
                    .zone_gain = If(zi >= 0, host.Config.zm.zones(zi).gain, CSByte(0))
                    .zone_mute = zi >= 0 AndAlso host.Config.zm.zones(zi).mute
                    .src_id = out.source
                    .src_gain = 0 : .src_mute = False : .src_cn_bundle = 0 : .src_cn_channel = 0 : .src_simeId = 0
                    Dim si As Integer = Array.FindIndex(host.Config.zm.sources, Function(s) s.id = out.source)
                    If si >= 0 Then
                        .src_gain = host.Config.zm.sources(si).gain
                        .src_mute = host.Config.zm.sources(si).mute
                    Else
                        si = Array.FindIndex(host.Config.zm.sources_cn, Function(s) s.id = out.source)
                        If si >= 0 Then
                            Dim cn As NEO240EN.sT_SOURCE_CN_STATUS = host.Config.zm.sources_cn(si)
                            .src_gain = cn.gain : .src_mute = cn.mute : .src_cn_bundle = cn.cn_bundle : .src_cn_channel = cn.cn_channel : .src_simeId = cn.simeId
                        End If
                    End If
                End With
            Next
            Config.zm_ex.prioInActive = Config.adau.prioActive
        End Sub

        ''' <summary>The hidden source (id 100 and up) that carries a Sime source.</summary>
        Public Function HiddenSource(simeId As UShort, bundle As UShort, channel As Byte, prio As NEO240EN.ZM_SOURCE_PRIO_LEVELS, permanent As Boolean) As UShort
            Dim list As List(Of NEO240EN.sT_SOURCE_CN_STATUS) = Config.zm.sources_cn.ToList
            Dim i As Integer = list.FindIndex(Function(s) s.hidden AndAlso s.simeId = simeId)
            Dim s2 As NEO240EN.sT_SOURCE_CN_STATUS
            If i >= 0 Then
                s2 = list(i)
            Else
                Dim id As UShort = 100
                While list.Any(Function(s) s.id = id)
                    id += 1US
                End While
                s2 = New NEO240EN.sT_SOURCE_CN_STATUS With {.id = id, .simeId = simeId, .hidden = True, .name = "Sime " & simeId, .desc = ""}
                list.Add(s2)
                i = list.Count - 1
            End If
            s2.cn_bundle = bundle : s2.cn_channel = channel : s2.prioLevel = prio : s2.permanent = permanent
            list(i) = s2
            Config.zm.sources_cn = list.ToArray
            Return s2.id
        End Function

        Public Sub SimeRoutingChanged(zones() As UShort)
            Dim neoSources(zones.Length - 1) As Byte
            Dim simeSources(zones.Length - 1) As UShort
            For k = 0 To zones.Length - 1
                Dim i As Integer = ZoneIndex(zones(k))
                If i < 0 Then Continue For
                Dim eff As UShort = Config.zm.zones(i).effectiveSource
                Dim ci As Integer = Array.FindIndex(Config.zm.sources_cn, Function(s) s.id = eff AndAlso s.hidden)
                If ci >= 0 Then simeSources(k) = Config.zm.sources_cn(ci).simeId Else neoSources(k) = CByte(Math.Min(255, CInt(eff)))
            Next
            For Each c In Clients.ToArray
                c.RaiseSimeRouting(zones, neoSources, simeSources)
            Next
        End Sub

        Public Sub SimeGainChanged(zones() As UShort)
            Dim gains() As SByte = zones.Select(Function(id) If(ZoneIndex(id) >= 0, Config.zm.zones(ZoneIndex(id)).gain, CSByte(0))).ToArray
            For Each c In Clients.ToArray
                c.RaiseSimeGain(zones, gains)
            Next
        End Sub

        Public Sub SetEmergency(active As Boolean, why As String)
            If Config.systemStatus.EMG_Active = active Then Return
            Config.systemStatus.EMG_Active = active
            Config.systemStatus.EMG_From_Event = active
            AddLog(If(active, "EMG entered: ", "EMG left: ") & why, "logEMG.bin")
            RecomputeZones()
            For Each c In Clients.ToArray
                c.RaiseEmgStatus(active)
            Next
        End Sub

#Region " Flexnet links "

        Public Shared Function IpValue(ip As String) As Long
            Dim b() As Byte = IPAddress.Parse(ip).GetAddressBytes
            Return (CLng(b(0)) << 24) Or (CLng(b(1)) << 16) Or (CLng(b(2)) << 8) Or b(3)
        End Function

        Public Shared Function IpText(ip() As Byte) As String
            If ip Is Nothing OrElse ip.Length < 4 Then Return ""
            Return ip(0) & "." & ip(1) & "." & ip(2) & "." & ip(3)
        End Function

        ''' <summary>
        ''' Links a device at that address to this master; a device where no unit answers is kept
        ''' as missing. False when it is linked already.
        ''' </summary>
        Public Function Link(ip As String, model As NEO240EN.NEO_DEVICE_MODELS) As Boolean
            If ip = Address OrElse Config.flexnetSlaves.Any(Function(s) IpText(s.IP) = ip) Then Return False
            Dim e As SimulatedUnit = Find(ip)
            If e IsNot Nothing AndAlso (e.Master OrElse (e.MasterUnit IsNot Nothing AndAlso e.MasterUnit IsNot Me)) Then Return False
            Dim info As New NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO With {
                .modelCode = If(e Is Nothing, model, e.Model), .missing = e Is Nothing,
                .IP = IPAddress.Parse(ip).GetAddressBytes, .Submask = CType(Config.ethConfig.mask.Clone, Byte()),
                .Gateway = CType(Config.ethConfig.gateway.Clone, Byte())}
            info.modelo = ModelName(info.modelCode)
            If e IsNot Nothing Then
                info.serial = e.Config.deviceInfo.serial
                info.so_ver = e.Config.deviceInfo.so_ver
                info.ap_ver = e.Config.deviceInfo.ap_ver
                info.MAC = CType(e.Config.deviceInfo.mac.Clone, Byte())
                info.outputsCount = e.OutputsCount
            Else
                info.serial = "" : info.so_ver = "" : info.ap_ver = ""
                info.MAC = New Byte(5) {}
                info.outputsCount = If(model = NEO240EN.NEO_DEVICE_MODELS.NEO4250E OrElse model = NEO240EN.NEO_DEVICE_MODELS.NEO4250E_020, 4US,
                                       If(model = NEO240EN.NEO_DEVICE_MODELS.NEO2500E, 2US, 8US))
            End If
            Config.flexnetSlaves = Config.flexnetSlaves.Concat({info}).ToArray
            Renumber()
            Return True
        End Function

        ''' <summary>Unlinks the devices at these addresses from this master.</summary>
        Public Sub Unlink(ips() As String)
            If Master Then
                Config.flexnetSlaves = Config.flexnetSlaves.Where(Function(s) Not ips.Contains(IpText(s.IP))).ToArray
                For Each ip In ips
                    Dim e As SimulatedUnit = Find(ip)
                    If e IsNot Nothing AndAlso e.MasterUnit Is Me Then e.SetLink(Nothing, 0)
                Next
                Renumber()
                AddLog("Flexnet devices unlinked: " & String.Join(",", ips))
                Changed(NEO240EN.NEO_DATA_VERSIONS.Am_neoFLEX_2_00, NEO240EN.NEO_DATA_VERSIONS.GroupsData)
            End If
        End Sub

        ''' <summary>Ids from 2 and output ranges after the master's own; the zone manager's outputs follow.</summary>
        Public Sub Renumber()
            Dim nextOut As Integer = OutputsCount + 1
            Dim outputs As List(Of NEO240EN.sT_OUTPUT_STATUS) = Config.zm.outputs.Where(Function(o) o.id <= OutputsCount).ToList
            For i = 0 To Config.flexnetSlaves.Length - 1
                Dim oldFirst As Integer = Config.flexnetSlaves(i).firstOutputId
                Dim oldOutputs = Config.zm.outputs.Where(Function(o) oldFirst > 0 AndAlso o.id >= oldFirst AndAlso o.id < oldFirst + Config.flexnetSlaves(i).outputsCount).ToList
                Config.flexnetSlaves(i).id = CByte(i + 2)
                Config.flexnetSlaves(i).firstOutputId = CUShort(nextOut)
                For k = 0 To Config.flexnetSlaves(i).outputsCount - 1
                    Dim o As NEO240EN.sT_OUTPUT_STATUS = If(k < oldOutputs.Count, oldOutputs(k), NewOutput(nextOut + k, 0US))
                    If o.zone <> 0 AndAlso oldFirst <> nextOut Then o.zone = 0
                    o.id = CUShort(nextOut + k)
                    If k >= oldOutputs.Count Then o.name = "Output " & o.id
                    outputs.Add(o)
                Next
                Dim e As SimulatedUnit = Find(IpText(Config.flexnetSlaves(i).IP))
                If e IsNot Nothing Then e.SetLink(Me, nextOut)
                nextOut += Config.flexnetSlaves(i).outputsCount
            Next
            Config.zm.outputs = outputs.ToArray
            RecomputeZones()
        End Sub

        ''' <summary>An extension's link to a master (Nothing: no link).</summary>
        Public Sub SetLink(m As SimulatedUnit, firstOutput As Integer)
            Dim changedLink As Boolean = MasterUnit IsNot m
            MasterUnit = m
            FirstOutputId = firstOutput
            With Config.flexnetSlaveConfig
                .linkedToAMaster = m IsNot Nothing
                .linkActive = m IsNot Nothing
                .masterIP = If(m Is Nothing, Nothing, CType(m.Config.ethConfig.ip.Clone, Byte()))
            End With
            If changedLink Then AddLog(If(m Is Nothing, "Unlinked from its master", "Linked to master " & m.Address))
            RecomputeExtension()
            Changed(NEO240EN.NEO_DATA_VERSIONS.VERSION_EXTENSION, NEO240EN.NEO_DATA_VERSIONS.ZoneMgr_Extended)
        End Sub

#End Region

    End Class

End Namespace
