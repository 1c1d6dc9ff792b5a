' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' SimulatedUnit is one NEO unit held in memory: its whole configuration (the NeoConfig tree),
' its data versions, its log and the files on its cards. Units exist only at addresses of this
' machine (127.0.0.0/8), as listed in units.txt beside this library; without that file one master
' NEO240EN answers at 127.0.0.1. A unit lives as long as the program and is shared by every
' NEO240EN connected to its address.
Imports System.IO
Imports System.Net

Namespace MELDAREL.Device

    Partial Friend Class SimulatedUnit

        Public Const VERSIONS_COUNT As Integer = 42
        Public Const SETTINGS_FILE As String = "units.txt"

        Public ReadOnly Address As String
        Public ReadOnly Model As NEO240EN.NEO_DEVICE_MODELS
        Public ReadOnly Master As Boolean
        Public ReadOnly OutputsCount As Byte
        ''' <summary>The version of the unit's ETX firmware (windows offer some settings by it).</summary>
        Public ReadOnly EtxFirmware As Integer

        ''' <summary>The unit's whole configuration, as NeoConfig shows it.</summary>
        Public Config As NEO240EN.sNEO240EN_NEO_CONFIG
        Public Versions(VERSIONS_COUNT - 1) As Int16
        ''' <summary>The connected driver objects, told of every change.</summary>
        Public ReadOnly Clients As New List(Of NEO240EN)
        ''' <summary>Files kept on the unit's SD cards ("ETX" and "PIC"), by name.</summary>
        Public ReadOnly EtxFiles As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly PicFiles As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
        ''' <summary>The unit's logs, by the name of the file that holds each one.</summary>
        Public ReadOnly Logs As New Dictionary(Of String, List(Of NEO240EN.stNEO_LOG_ENTRY))(StringComparer.OrdinalIgnoreCase)


        Private Shared units As Dictionary(Of String, SimulatedUnit)
        Private Shared ReadOnly unitsLock As New Object

        Public Sub New(address As String, model As NEO240EN.NEO_DEVICE_MODELS, master As Boolean, outputs As Byte, Optional firmware As Integer = 124)
            Me.Address = address
            Me.Model = model
            Me.Master = master
            Me.OutputsCount = outputs
            Me.EtxFirmware = firmware
            For Each name In New String() {"logDIS.bin", "logFLT.bin", "logEMG.bin", "logERR.bin", "logFLT.bkp", "logEMG.bkp", "user.log"}
                Logs(name) = New List(Of NEO240EN.stNEO_LOG_ENTRY)
            Next
            For i = 0 To VERSIONS_COUNT - 1
                Versions(i) = 1
            Next
            FactoryReset(False)
        End Sub

#Region " Registry "

        ''' <summary>
        ''' The unit that answers at this address, or Nothing for an address where no unit answers.
        ''' </summary>
        Public Shared Function Find(ip As String) As SimulatedUnit
            Dim addr As IPAddress = Nothing
            If ip Is Nothing OrElse Not IPAddress.TryParse(ip.Trim, addr) Then Return Nothing
            SyncLock unitsLock
                If units Is Nothing Then units = LoadUnits()
                Dim u As SimulatedUnit = Nothing
                units.TryGetValue(addr.ToString, u)
                Return u
            End SyncLock
        End Function

        ''' <summary>Every unit of the settings file.</summary>
        Public Shared Function All() As List(Of SimulatedUnit)
            SyncLock unitsLock
                If units Is Nothing Then units = LoadUnits()
                Return units.Values.ToList
            End SyncLock
        End Function

        ''' <summary>
        ''' Reads units.txt: one unit a line, "address model master|extension outputs [firmware]"; '#' starts
        ''' a comment. Only loopback addresses are taken. The file sits beside the assembly's
        ''' original location (CodeBase), also when the test runner runs a shadow copy of it.
        ''' </summary>
        Private Shared Function LoadUnits() As Dictionary(Of String, SimulatedUnit)
            Dim list As New Dictionary(Of String, SimulatedUnit)
            Dim file As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(SimulatedUnit).Assembly.CodeBase).LocalPath), SETTINGS_FILE)
            If IO.File.Exists(file) Then
                For Each raw In IO.File.ReadAllLines(file)
                    Dim line As String = raw
                    If line.Contains("#") Then line = line.Substring(0, line.IndexOf("#"c))
                    Dim parts() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    If parts.Length < 4 Then Continue For
                    Dim addr As IPAddress = Nothing
                    Dim model As NEO240EN.NEO_DEVICE_MODELS
                    Dim outputs As Byte
                    If Not IPAddress.TryParse(parts(0), addr) OrElse Not IPAddress.IsLoopback(addr) Then Continue For
                    If Not [Enum].TryParse(parts(1), True, model) Then Continue For
                    Dim firmware As Integer = 124
                    If Not Byte.TryParse(parts(3), outputs) OrElse outputs < 1 OrElse outputs > 8 Then Continue For
                    If parts.Length > 4 AndAlso Not Integer.TryParse(parts(4), firmware) Then Continue For
                    list(addr.ToString) = New SimulatedUnit(addr.ToString, model, parts(2).ToLower = "master", outputs, firmware)
                Next
            Else
                list("127.0.0.1") = New SimulatedUnit("127.0.0.1", NEO240EN.NEO_DEVICE_MODELS.NEO240EN, True, 8)
            End If
            Return list
        End Function

#End Region

#Region " State "

        ''' <summary>
        ''' Factory values, following from the unit's model. keepEthernet keeps the Ethernet settings.
        ''' </summary>
        Public Sub FactoryReset(keepEthernet As Boolean)
            Dim ip() As Byte = Address.Split("."c).Select(Function(p) CByte(p)).ToArray
            Dim old As NEO240EN.sNEO240EN_ETH_CONFIG = Config.ethConfig
            Config = New NEO240EN.sNEO240EN_NEO_CONFIG

            With Config.deviceInfo
                .modelCode = Model
                .modelo = ModelName(Model)
                .master = Master
                .extension = Not Master
                .outputsCount = OutputsCount
                .etxFwVer = EtxFirmware
                .bootloader_ver = "1.04"
                .ap_ver = "2.4.0"
                .so_ver = "1.24"
                .build = 240
                .serial = (24000000 + ip(3)).ToString
                .place = "Simulated unit"
                .mac = New Byte() {&H0, &H50, &HC2, &H0, ip(2), ip(3)}
                .installationVersion = 1
                .passL2 = "0000"
                .passL3 = "0000"
                .enableUserLog = True
                .ScreenSaver.enable = True
                .ScreenSaver.hiLevel = 100
                .ScreenSaver.loLevel = 10
                .conductorPriority = 1
            End With

            If keepEthernet AndAlso old.ip IsNot Nothing Then
                Config.ethConfig = old
            Else
                With Config.ethConfig
                    .ip = ip
                    .mask = New Byte() {255, 0, 0, 0}
                    .gateway = New Byte() {127, 0, 0, 1}
                    .dns = New Byte() {127, 0, 0, 1}
                    .vlan_datos = 1
                    .vlan_audio = 2
                End With
            End If

            Config.flexnetSlaveConfig.linkedToAMaster = False
            Config.flexnetSlaveConfig.linkActive = False

            FactoryAudio()
            FactoryZones()
            FactoryEvents()
            FactorySystem()
            FactoryTools()
            UpdateStatus()
        End Sub

        Public Shared Function ModelName(model As NEO240EN.NEO_DEVICE_MODELS) As String
            Select Case model
                Case NEO240EN.NEO_DEVICE_MODELS.NEO240EN : Return "NEO240EN"
                Case NEO240EN.NEO_DEVICE_MODELS.MODEL_STANDALONE : Return "NEO240"
                Case NEO240EN.NEO_DEVICE_MODELS.NEO8120E_REV1 : Return "NEO8120E"
                Case NEO240EN.NEO_DEVICE_MODELS.NEO4250E : Return "NEO4250E"
                Case NEO240EN.NEO_DEVICE_MODELS.NEO4250E_020 : Return "NEO4250E-020"
                Case NEO240EN.NEO_DEVICE_MODELS.NEO2500E : Return "NEO2500E"
                Case Else : Return "NEO"
            End Select
        End Function

        ''' <summary>A new value of one data version, without telling the clients.</summary>
        Public Sub BumpVersion(v As NEO240EN.NEO_DATA_VERSIONS)
            If v >= 0 AndAlso v < VERSIONS_COUNT Then Versions(v) = CShort((Versions(v) Mod Int16.MaxValue) + 1)
        End Sub

        ''' <summary>
        ''' A change of the unit's data: bumps the versions it touches and tells every connected client.
        ''' </summary>
        Public Sub Changed(ParamArray touched() As NEO240EN.NEO_DATA_VERSIONS)
            For Each v In touched
                BumpVersion(v)
            Next
            UpdateStatus()
            RecomputeEvents()
            For Each c In Clients.ToArray
                c.UnitChanged(touched)
            Next
        End Sub

        ''' <summary>Adds an entry to one of the unit's logs (user.log by default).</summary>
        Public Sub AddLog(text As String, Optional logName As String = "user.log")
            If logName = "user.log" AndAlso Not Config.deviceInfo.enableUserLog Then Return
            Logs(logName).Add(New NEO240EN.stNEO_LOG_ENTRY With {.fecha = Date.Now, .text = text})
        End Sub

        ''' <summary>
        ''' The unit's active errors, as the errors vector reports them.
        ''' </summary>
        Public Function ActiveErrors(count As Integer) As Boolean()
            Dim v(count - 1) As Boolean
            For i = 0 To count - 1
                v(i) = ErrorActive(i)
            Next
            Return v
        End Function

        ''' <summary>
        ''' The system status follows from the state: faults from the errors, disarm from the zones.
        ''' </summary>
        Private Sub UpdateStatus()
            Dim flt As Boolean = False
            For i = 0 To ERROR_TEXTS.Length - 1
                If ErrorActive(i) Then flt = True
            Next
            Dim stateChanged As Boolean = (Config.systemStatus.FLT_Active <> flt)
            Config.systemStatus.FLT_Active = flt
            Config.systemStatus.DIS_Active = AnyZoneDisarmed()
            If stateChanged Then AddLog(If(flt, "Fault active", "Fault cleared"), "logFLT.bin")
        End Sub

#End Region

    End Class

End Namespace
