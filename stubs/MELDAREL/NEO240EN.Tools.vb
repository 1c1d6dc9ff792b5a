' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' Tools: audio messages, CobraNet slots and bundles, the ETX switch (ports, VLANs, registers),
' files on the unit's SD cards (ETX and front panel), the debug trace ping, ADAU register writes
' and the debug test commands.
Imports System.IO

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        Public Event etx_Comm_Tool_RegVal_Received(ByVal regVal() As Byte)

        ''' <summary>Index of each port in etx_comm.ports (panel order: B, A, DSP, X, MCU).</summary>
        Public Enum ETX_COMM_PORTS As Byte
            ETX_PORT_B = 0
            ETX_PORT_A = 1
            ETX_PORT_DSP = 2
            ETX_PORT_X = 3
            ETX_PORT_MCU = 4
        End Enum

#Region " Types "

        Public Structure sT_AUDIO_RECORD
            Public id As String
            Public size As Integer
            Public name As String
            Public desc As String
            Public min As Integer
            Public sec As Integer
            Public fileError As Boolean
        End Structure

        Public Structure sT_CM2_SLOT
            Public submap() As Byte
            Public bundle_addr As UShort
        End Structure

        Public Structure sNEO240EN_CM2
            Public inSlot() As sT_CM2_SLOT
            Public outSlot() As sT_CM2_SLOT
        End Structure

        Public Structure sNEO240EN_ETX_COMM_PORT
            Public port_id As ETX_COMM_PORTS
            Public filter_enable As Boolean
            Public tag_insert As Boolean
            Public tag_remove As Boolean
            Public discard_non_pvid As Boolean
            Public port_A_member As Boolean
            Public port_B_member As Boolean
            Public port_X_member As Boolean
            Public port_MCU_member As Boolean
            Public port_DSP_member As Boolean
            Public enabled As Boolean
            Public link As Boolean
            Public def_vlan As UInt16
        End Structure

        Public Structure sNEO240EN_ETX_COMM_VLAN
            Public table_index As Integer
            Public vlan_id As UInt16
            Public port_A_member As Boolean
            Public port_B_member As Boolean
            Public port_X_member As Boolean
            Public port_MCU_member As Boolean
            Public port_DSP_member As Boolean
        End Structure

        Public Structure sNEO240EN_ETX_COMM
            Public ports() As sNEO240EN_ETX_COMM_PORT
            Public vlans() As sNEO240EN_ETX_COMM_VLAN
            Public dip_switch_status As Integer
        End Structure

        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public audioRecords() As sT_AUDIO_RECORD
            Public cm2 As sNEO240EN_CM2
            Public etx_comm As sNEO240EN_ETX_COMM
        End Structure

#End Region

#Region " Audio messages "

        Public Sub AudioRecordsActivateSubscription(ByVal seconds As Integer)
        End Sub

        Private Sub RecordsChanged(what As String)
            unit.RecomputeRecords()
            unit.AddLog(what)
            unit.Changed(NEO_DATA_VERSIONS.audioRecords)
        End Sub

        ''' <summary>Sends an audio file (WAV or MP3); it becomes the first free message 01..99.</summary>
        Public Sub foSendAudioFile(ByVal file As String, ByVal name As String, ByVal desc As String)
            If Device Is Nothing Then Return
            Dim data() As Byte = ReadLocal(file)
            Dim id As String = unit.FreeRecordId()
            If id Is Nothing Then
                Post(Sub() RaiseEvent udp_file_transfer_denied())
                Return
            End If
            StartTransfer(True, Path.GetFileName(file), data, Sub()
                                                                  ' The id is taken when the file has arrived.
                                                                  Dim newId As String = unit.FreeRecordId()
                                                                  If newId Is Nothing Then Return
                                                                  unit.Records(newId) = New SimulatedUnit.AudioRecord With {.data = data, .name = If(name, ""), .desc = If(desc, ""), .fileName = Path.GetFileName(file)}
                                                                  RecordsChanged("Audio message " & newId & " received")
                                                              End Sub)
        End Sub

        Private Function Record(id As Object) As SimulatedUnit.AudioRecord
            If Device Is Nothing OrElse id Is Nothing Then Return Nothing
            Dim r As SimulatedUnit.AudioRecord = Nothing
            unit.Records.TryGetValue(CStr(id), r)
            Return r
        End Function

        Public Sub foSetAudioRecordInfo(ByVal id As String, ByVal name As String, ByVal desc As String)
            Dim r As SimulatedUnit.AudioRecord = Record(id)
            If r Is Nothing Then Return
            r.name = If(name, "")
            r.desc = If(desc, "")
            RecordsChanged("Audio message " & id & " renamed")
        End Sub

        Public Sub foClearAudioRecordInfo(ByVal id As String)
            foSetAudioRecordInfo(id, "", "")
        End Sub

        ''' <summary>The built-in messages EM and AL can't be removed.</summary>
        Public Sub foClearAudioRecordFile(ByVal id As String)
            If Record(id) Is Nothing OrElse SimulatedUnit.BUILT_IN_RECORDS.Contains(id) Then Return
            unit.Records.Remove(id)
            RecordsChanged("Audio message " & id & " removed")
        End Sub

        Private Sub CopyRecordTo(id As String, target As String)
            Dim r As SimulatedUnit.AudioRecord = Record(id)
            If r Is Nothing OrElse id = target Then Return
            unit.Records(target) = New SimulatedUnit.AudioRecord With {.data = r.data, .name = r.name, .desc = r.desc, .fileName = r.fileName}
            RecordsChanged("Audio message " & id & " set as " & target)
        End Sub

        Public Sub foSetAudioRecordFileAsEMG(ByVal id As String)
            CopyRecordTo(id, "EM")
        End Sub

        Public Sub foSetAudioRecordFileAsALM(ByVal id As String)
            CopyRecordTo(id, "AL")
        End Sub

        Public Sub foSetAudioRecordPlay(ByVal id As String)
            Dim r As SimulatedUnit.AudioRecord = Record(id)
            If r Is Nothing Then Return
            unit.Config.systemStatus.Record_Playing = True
            SystemChanged("Playing audio message " & id, NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        Public Sub foSetAudioRecordStop()
            If Device Is Nothing OrElse Not unit.Config.systemStatus.Record_Playing Then Return
            unit.Config.systemStatus.Record_Playing = False
            SystemChanged("Audio message stopped", NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        ''' <summary>Downloads a message into a folder, as "id_name" with its file's extension.</summary>
        Public Sub foGetAudioFile(ByVal id As String, ByVal folder As String, ByVal localFile As String)
            Dim r As SimulatedUnit.AudioRecord = Record(id)
            If r Is Nothing Then
                Post(Sub() RaiseEvent udp_file_transfer_error())
                Return
            End If
            Dim target As String = If(String.IsNullOrEmpty(localFile), Path.Combine(folder, CStr(id) & "_" & r.fileName), localFile)
            StartTransfer(False, r.fileName, r.data, Sub() File.WriteAllBytes(target, r.data))
        End Sub

#End Region

#Region " CobraNet "

        ''' <summary>inOut 1 = input slots (1..8), 2 = output slots (1..4); port 0 clears the submap.</summary>
        Public Sub foSetCobranetSubmap(ByVal inOut As Integer, ByVal slot As Integer, ByVal submap As Integer, ByVal port As Integer, ByVal wait As Boolean)
            If Device Is Nothing OrElse submap < 1 OrElse submap > 8 OrElse port < 0 OrElse port > 8 Then Return
            Dim slots() As sT_CM2_SLOT = If(inOut = 1, unit.Config.cm2.inSlot, If(inOut = 2, unit.Config.cm2.outSlot, Nothing))
            If slots Is Nothing OrElse slot < 1 OrElse slot > slots.Length Then Return
            slots(slot - 1).submap(submap - 1) = CByte(port)
            SystemChanged("CobraNet " & If(inOut = 1, "in", "out") & " slot " & slot & " submap " & submap & " port " & port, NEO_DATA_VERSIONS.CONFIG)
        End Sub

        Public Sub foSetCobranetBundle(ByVal inOut As Integer, ByVal slot As Integer, ByVal bundle As Integer, ByVal wait As Boolean)
            If Device Is Nothing OrElse bundle < 0 OrElse bundle > UShort.MaxValue Then Return
            Dim slots() As sT_CM2_SLOT = If(inOut = 1, unit.Config.cm2.inSlot, If(inOut = 2, unit.Config.cm2.outSlot, Nothing))
            If slots Is Nothing OrElse slot < 1 OrElse slot > slots.Length Then Return
            slots(slot - 1).bundle_addr = CUShort(bundle)
            SystemChanged("CobraNet " & If(inOut = 1, "in", "out") & " slot " & slot & " bundle " & bundle, NEO_DATA_VERSIONS.CONFIG)
        End Sub

#End Region

#Region " ETX switch "

        ''' <summary>
        ''' The switch's ports and VLANs; refused ("state" not success) unless there are five ports,
        ''' the VLAN ids are distinct and valid, and each port's default VLAN is one of them.
        ''' </summary>
        Public Function foSetEtxCommConfiguration(ByVal ports() As sNEO240EN_ETX_COMM_PORT, ByVal vlans() As sNEO240EN_ETX_COMM_VLAN) As Collection
            Dim result As New Collection
            Dim ok As Boolean = Device IsNot Nothing AndAlso ports IsNot Nothing AndAlso ports.Length = 5 AndAlso vlans IsNot Nothing AndAlso vlans.Length > 0
            If ok Then
                Dim ids As List(Of UShort) = vlans.Select(Function(v) v.vlan_id).ToList
                ok = ids.All(Function(v) v >= 1 AndAlso v <= 4095) AndAlso ids.Distinct.Count = ids.Count AndAlso ports.All(Function(p) ids.Contains(p.def_vlan))
            End If
            If ok Then
                Dim links() As Boolean = unit.Config.etx_comm.ports.Select(Function(p) p.link).ToArray
                unit.Config.etx_comm.ports = CType(ports.Clone, sNEO240EN_ETX_COMM_PORT())
                For i = 0 To 4
                    unit.Config.etx_comm.ports(i).port_id = CType(i, ETX_COMM_PORTS)
                    unit.Config.etx_comm.ports(i).link = links(i) AndAlso ports(i).enabled
                Next
                unit.Config.etx_comm.vlans = CType(vlans.Clone, sNEO240EN_ETX_COMM_VLAN())
                SystemChanged("ETX switch configuration", NEO_DATA_VERSIONS.etx_comm)
            End If
            result.Add(If(ok, NEO_RESULT.success, NEO_RESULT.RESULT_ERROR), "state")
            Return result
        End Function

        Public Sub foGetETXCommReadRegisters()
            If Device Is Nothing Then Return
            Dim regs() As Byte = CType(unit.EtxRegisters.Clone, Byte())
            Post(Sub() RaiseEvent etx_Comm_Tool_RegVal_Received(regs))
        End Sub

        Public Sub foSetEtxCommWriteReg(ByVal address As Integer, ByVal value As Integer)
            If Device Is Nothing OrElse address < 0 OrElse address >= unit.EtxRegisters.Length OrElse value < 0 OrElse value > 255 Then Return
            unit.EtxRegisters(address) = CByte(value)
            unit.AddLog("ETX register " & address & " = " & value)
        End Sub

#End Region

#Region " SD card files "

        Private Sub WriteToCard(card As Dictionary(Of String, Byte()), file As String)
            If Device Is Nothing Then Return
            Dim name As String = Path.GetFileName(If(file, ""))
            Dim data() As Byte = ReadLocal(file)
            StartTransfer(True, name, data, Sub()
                                                card(name) = data
                                                unit.AddLog("File written: " & name)
                                            End Sub)
        End Sub

        ''' <summary>
        ''' Reads a file from a card into localFile (or folder\name, or the working folder); the
        ''' unit's logs are read as files of the ETX card.
        ''' </summary>
        Private Sub ReadFromCard(card As Dictionary(Of String, Byte()), name As String, folder As String, localFile As String)
            If Device Is Nothing Then Return
            Dim data() As Byte = Nothing
            Dim isLog As Boolean = card Is unit.EtxFiles AndAlso unit.Logs.ContainsKey(If(name, ""))
            If isLog Then
                data = EncodeLog(name, unit.Logs(name))
            ElseIf name IsNot Nothing Then
                card.TryGetValue(name, data)
            End If
            If String.IsNullOrEmpty(localFile) Then localFile = Path.Combine(If(String.IsNullOrEmpty(folder), NEOLDAWorkingPath, folder), Path.GetFileName(If(name, "")))
            StartTransfer(False, name, data, Sub()
                                                 File.WriteAllBytes(localFile, data)
                                                 If isLog Then RaiseEvent received_Log()
                                             End Sub)
        End Sub

        Private Sub DeleteFromCard(card As Dictionary(Of String, Byte()), name As String)
            If Device Is Nothing OrElse name Is Nothing Then Return
            If card Is unit.EtxFiles AndAlso unit.Logs.ContainsKey(name) Then
                unit.Logs(name).Clear()
            ElseIf Not card.Remove(name) Then
                Return
            End If
            unit.AddLog("File deleted: " & name)
        End Sub

        Public Sub foUdpFileWriteToETXSD(ByVal file As String)
            WriteToCard(unit?.EtxFiles, file)
        End Sub

        Public Sub foUdpFileReadFromETXSD(ByVal name As String, ByVal folder As String, ByVal localFile As String)
            ReadFromCard(unit?.EtxFiles, name, folder, localFile)
        End Sub

        Public Sub foUdpFileDeleteFromETXSD(ByVal name As String)
            DeleteFromCard(unit?.EtxFiles, name)
        End Sub

        Public Sub foUdpFileWriteToPICSD(ByVal file As String)
            WriteToCard(unit?.PicFiles, file)
        End Sub

        Public Sub foUdpFileReadFromPICSD(ByVal name As String, ByVal folder As String, ByVal localFile As String)
            ReadFromCard(unit?.PicFiles, name, folder, localFile)
        End Sub

        Public Sub foUdpFileDeleteFromPICSD(ByVal name As String)
            DeleteFromCard(unit?.PicFiles, name)
        End Sub

#End Region

#Region " Debug "

        ''' <summary>The unit answers with a trace line, sent over UDP to this machine.</summary>
        Public Sub foSetTracePing()
            If Device Is Nothing Then Return
            unit.SendTrace("ping from " & SimulatedUnit.ModelName(unit.Model) & " " & unit.Config.deviceInfo.serial)
        End Sub

        ''' <summary>Writes bytes into a register of one of the two DSPs (ADAU).</summary>
        Public Sub foSetWriteAdauRegister(ByVal dsp As Byte, ByVal address As UShort, ByVal data() As Byte)
            If Device Is Nothing OrElse (dsp <> 1 AndAlso dsp <> 2) OrElse data Is Nothing OrElse data.Length = 0 Then Return
            unit.AddLog("ADAU " & dsp & " register " & address.ToString("X4") & " written: " & String.Join(" ", data.Select(Function(b) b.ToString("X2"))))
        End Sub

        Public Sub foSetEjecutaPruebaDebug(ByVal test() As Byte)
            If Device Is Nothing OrElse test Is Nothing Then Return
            unit.AddLog("Debug test " & String.Join(" ", test))
            unit.SendTrace("debug test " & String.Join(" ", test))
        End Sub

        ''' <summary>Audio test mode of an extension: receive (and send) on a CobraNet bundle.</summary>
        Public Sub foSetAudioTestMode(ByVal enable As Boolean, ByVal rxBundle As UShort, ByVal mode As Integer)
            If Device Is Nothing Then Return
            If unit.Config.systemStatus.Test_Mode = enable AndAlso unit.TestRxBundle = rxBundle Then Return
            unit.Config.systemStatus.Test_Mode = enable
            unit.TestRxBundle = rxBundle
            SystemChanged("Audio test mode " & If(enable, "on (bundle " & rxBundle & ")", "off"), NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        ''' <summary>The unit's active errors (the first count of them).</summary>
        Public Function foGetErrorsVector(ByVal count As Integer) As Boolean()
            If Device Is Nothing OrElse count <= 0 Then Return Nothing
            Return unit.ActiveErrors(count)
        End Function

        Public Function GetLocalErrorText(ByVal index As Integer) As String
            If index < 0 OrElse index >= SimulatedUnit.ERROR_TEXTS.Length Then Return "Error " & index
            Return SimulatedUnit.ERROR_TEXTS(index)
        End Function

#End Region

    End Class

    Partial Friend Class SimulatedUnit

        Public Shared ReadOnly BUILT_IN_RECORDS() As String = {"EM", "AL"}
        Public Shared ReadOnly ERROR_TEXTS() As String = {
            "Audio test mode active",
            "Output 1: amplifier supervision disabled", "Output 2: amplifier supervision disabled",
            "Output 3: amplifier supervision disabled", "Output 4: amplifier supervision disabled",
            "Output 5: amplifier supervision disabled", "Output 6: amplifier supervision disabled",
            "Output 7: amplifier supervision disabled", "Output 8: amplifier supervision disabled",
            "24V power supply failure"}

        Public Class AudioRecord
            Public data() As Byte
            Public name As String
            Public desc As String
            Public fileName As String
        End Class

        Public ReadOnly Records As New SortedDictionary(Of String, AudioRecord)(StringComparer.Ordinal)
        Public TestRxBundle As UShort
        Public ReadOnly EtxRegisters(127) As Byte

        Friend Sub FactoryTools()
            Records.Clear()
            ' The built-in messages: one second of silence each, as 8 kHz 8-bit mono WAV.
            For Each id In BUILT_IN_RECORDS
                Records(id) = New AudioRecord With {.data = SilentWav(8000), .name = If(id = "EM", "Emergency", "Alert"), .desc = "Built-in message", .fileName = id & ".wav"}
            Next
            RecomputeRecords()
            Config.cm2.inSlot = Enumerable.Range(0, 8).Select(Function(i) New NEO240EN.sT_CM2_SLOT With {.submap = New Byte(7) {}}).ToArray
            Config.cm2.outSlot = Enumerable.Range(0, 4).Select(Function(i) New NEO240EN.sT_CM2_SLOT With {.submap = New Byte(7) {}}).ToArray
            Dim ports(4) As NEO240EN.sNEO240EN_ETX_COMM_PORT
            For i = 0 To 4
                ports(i) = New NEO240EN.sNEO240EN_ETX_COMM_PORT With {.port_id = CType(i, NEO240EN.ETX_COMM_PORTS), .enabled = True, .def_vlan = 1,
                    .port_A_member = True, .port_B_member = True, .port_X_member = True, .port_MCU_member = True, .port_DSP_member = True,
                    .link = (i = NEO240EN.ETX_COMM_PORTS.ETX_PORT_A OrElse i = NEO240EN.ETX_COMM_PORTS.ETX_PORT_MCU OrElse i = NEO240EN.ETX_COMM_PORTS.ETX_PORT_DSP)}
            Next
            Config.etx_comm.ports = ports
            Config.etx_comm.vlans = {New NEO240EN.sNEO240EN_ETX_COMM_VLAN With {.table_index = 1, .vlan_id = 1,
                .port_A_member = True, .port_B_member = True, .port_X_member = True, .port_MCU_member = True, .port_DSP_member = True}}
            Config.etx_comm.dip_switch_status = If(Master, 0, 1)
            Array.Clear(EtxRegisters, 0, EtxRegisters.Length)
        End Sub

        Private Shared Function SilentWav(samples As Integer) As Byte()
            Using ms As New MemoryStream, w As New BinaryWriter(ms)
                w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + samples)
                w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
                w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
                w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(samples)
                w.Write(Enumerable.Repeat(CByte(128), samples).ToArray)
                Return ms.ToArray
            End Using
        End Function

        Public Function FreeRecordId() As String
            For i = 1 To 99
                If Not Records.ContainsKey(i.ToString("00")) Then Return i.ToString("00")
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The messages as NeoConfig shows them; the duration comes from a WAV header's byte rate
        ''' (or 128 kbit/s for an MP3); a file that is neither is flagged as an error.
        ''' </summary>
        Public Sub RecomputeRecords()
            Config.audioRecords = Records.Select(Function(kv)
                                                     Dim d() As Byte = kv.Value.data
                                                     Dim rate As Integer = 0
                                                     If d.Length >= 44 AndAlso Text.Encoding.ASCII.GetString(d, 0, 4) = "RIFF" AndAlso Text.Encoding.ASCII.GetString(d, 8, 4) = "WAVE" Then
                                                         rate = BitConverter.ToInt32(d, 28)
                                                     ElseIf d.Length >= 3 AndAlso (Text.Encoding.ASCII.GetString(d, 0, 3) = "ID3" OrElse (d(0) = &HFF AndAlso (d(1) And &HE0) = &HE0)) Then
                                                         rate = 16000
                                                     End If
                                                     Dim seconds As Integer = If(rate > 0, d.Length \ rate, 0)
                                                     Return New NEO240EN.sT_AUDIO_RECORD With {.id = kv.Key, .size = d.Length, .name = kv.Value.name, .desc = kv.Value.desc,
                                                         .min = seconds \ 60, .sec = seconds Mod 60, .fileError = rate <= 0}
                                                 End Function).ToArray
        End Sub

        Public Function ErrorActive(i As Integer) As Boolean
            Select Case i
                Case 0 : Return Config.systemStatus.Test_Mode
                Case 1 To 8 : Return i <= OutputsCount AndAlso Config.ampSupervisionConfig.chEnable IsNot Nothing AndAlso Not Config.ampSupervisionConfig.chEnable(i - 1)
                Case 9 : Return Config.power24V_active AndAlso Not Config.power24V_ok
                Case Else : Return False
            End Select
        End Function

        ''' <summary>Sends a trace line over UDP to this machine's trace port.</summary>
        Public Sub SendTrace(message As String)
            Try
                Using client As New Net.Sockets.UdpClient
                    Dim line As String = Address.PadRight(16) & message
                    Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(line)
                    client.Send(bytes, bytes.Length, New Net.IPEndPoint(Net.IPAddress.Loopback, TRACE_PORT))
                End Using
            Catch ex As Net.Sockets.SocketException
            End Try
        End Sub

        Public Const TRACE_PORT As Integer = 10000

    End Class

End Namespace
