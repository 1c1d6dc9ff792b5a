' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' System: GPIO pins and override outputs, Ethernet and VLANs, device settings and passwords,
' factory reset, serial ports and VCC devices, the RS-485 self test, and the ACSI bus (installed
' and discovered devices, board configuration, firmware files and updates).
Imports System.IO
Imports System.Text.RegularExpressions

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        ''' <summary>
        ''' Holds the unit's system settings in unit.Config: most setters check their arguments,
        ''' return without effect when Device is Nothing or a value is out of range, write the new
        ''' value, then pass a log text to unit.AddLog and the touched NEO_DATA_VERSIONS to
        ''' unit.Changed through SystemChanged or AcsiChanged. SimulatedUnit derives state from
        ''' those settings: ReadGpio sets pin readback and override outputs, RecomputeAcsi sets the
        ''' found, missing and conflict flags and the firmware file list, and RunSelfTest compares
        ''' the two serial ports. ACSI firmware updates advance in steps scheduled through After,
        ''' each adding 20 to a running progress until it reaches 100.
        ''' </summary>
        Public Enum SERIAL_MODES As Byte
            SERIAL_MODE_485 = 0
            SERIAL_MODE_232 = 1
        End Enum

        Public Enum SERIAL_BAUD_RATES As Byte
            BAUD_1200 = 0
            BAUD_2400 = 1
            BAUD_4800 = 2
            BAUD_9600 = 3
            BAUD_19200 = 4
            BAUD_38400 = 5
            BAUD_57600 = 6
            BAUD_115200 = 7
        End Enum

        Public Enum SERIAL_PARITY As Byte
            PARITY_NONE = 0
            PARITY_EVEN = 1
            PARITY_ODD = 2
        End Enum

        Public Enum SERIAL_STOP_BITS As Byte
            STOP_BITS_1 = 1
            STOP_BITS_2 = 2
        End Enum

#Region " Types "

        ''' <summary>GPIO pins 1..16 (direction 0 = output, 1 = input), override outputs 1..8, CIE inputs.</summary>
        Public Structure sNEO240EN_GPIO
            Public pinDir() As Byte
            Public pinValue() As Byte
            Public pinRead() As Byte
            Public ovZone() As UShort
            Public ovStatus() As Boolean
            ''' <summary>CIE inputs Z1..Z8, RST, EMG: 0 disabled, 1 switch off, 2 switch on, 3 open, 4 short.</summary>
            Public cieStatus() As Byte
        End Structure

        Public Structure sNEO240EN_SERIAL_PORT
            Public mode As SERIAL_MODES
            Public baud_rate As SERIAL_BAUD_RATES
            Public parity As SERIAL_PARITY
            Public stopBits As SERIAL_STOP_BITS
            Public workingInVccMode As Boolean
        End Structure

        Public Structure sNEO240EN_SERIAL_PORTS
            Public PA As sNEO240EN_SERIAL_PORT
            Public VA As sNEO240EN_SERIAL_PORT
        End Structure

        Public Structure sNEO240EN_VCC_DEVICE
            Public addr As Byte
            Public zoneId As UShort
            Public info As String
        End Structure

        Public Structure sNEO240EN_SERIAL_SELFTEST_RESULT
            Public lastExecution As Date
            Public test_error As Boolean
            Public PA_to_VA_error As Boolean
            Public VA_to_PA_error As Boolean
        End Structure

        Public Structure sNEO240EN_ACSI_BUTTON
            Public zoneId() As UShort
        End Structure

        Public Structure sNEO240EN_ACSI_BOARD
            Public present As Boolean
            Public btn() As sNEO240EN_ACSI_BUTTON
        End Structure

        Public Structure sNEO240EN_ACSI_DEVICES_TABLE_INFO
            Public addr As Byte
            Public prio As Byte
            Public type As Byte
            Public installed As Boolean
            Public found As Boolean
            Public missing As Boolean
            Public conflict As Boolean
            Public description As String
            Public mainBoard As sNEO240EN_ACSI_BOARD
            Public extBoard() As sNEO240EN_ACSI_BOARD
        End Structure

        Public Structure sNEO240EN_ACSI_DISCOVERED
            Public addr As Byte
            Public prio As Byte
            Public type As Byte
            Public word As Boolean
            Public fwVer As String
            Public fwNextVer As String
            Public fwProgress As Integer
        End Structure

        Public Structure sNEO240EN_ACSI_FIRMWARE_FILE
            Public fwVer As String
            Public fileName As String
        End Structure

        Public Structure sNEO240EN_ACSI
            Public devices() As sNEO240EN_ACSI_DEVICES_TABLE_INFO
            Public discovered() As sNEO240EN_ACSI_DISCOVERED
            Public firmwareFiles() As sNEO240EN_ACSI_FIRMWARE_FILE
        End Structure

        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public gpio As sNEO240EN_GPIO
            Public serialPorts As sNEO240EN_SERIAL_PORTS
            Public vcc() As sNEO240EN_VCC_DEVICE
            Public acsi As sNEO240EN_ACSI
        End Structure

#End Region

        Private Sub SystemChanged(what As String, ParamArray touched() As NEO_DATA_VERSIONS)
            unit.AddLog(what)
            unit.Changed(touched)
        End Sub

#Region " GPIO "

        Public Sub foSetGPIOPinConfig(ByVal pin As Byte, ByVal dir As Byte, ByVal value As Byte, ByVal wait As Boolean)
            If Device Is Nothing OrElse pin < 1 OrElse pin > 16 Then Return
            With unit.Config.gpio
                .pinDir(pin - 1) = If(dir = 0, CByte(0), CByte(1))
                .pinValue(pin - 1) = If(value = 0, CByte(0), CByte(1))
            End With
            unit.ReadGpio()
            unit.RecomputeEvents()
            SystemChanged("GPIO " & pin & If(dir = 0, " output ", " input ") & If(value = 0, "LOW", "HIGH"),
                          NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION, NEO_DATA_VERSIONS.EVENTS_VERSION)
        End Sub

        ''' <summary>The zone whose emergency drives override output ov (1..8); 0 = none.</summary>
        Public Sub foSetOvZoneAssignation(ByVal ov As Byte, ByVal zone As UShort)
            If Device Is Nothing OrElse ov < 1 OrElse ov > 8 Then Return
            unit.Config.gpio.ovZone(ov - 1) = zone
            unit.ReadGpio()
            SystemChanged("Override " & ov & " to zone " & zone, NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION)
        End Sub

#End Region

#Region " Ethernet and device settings "

        ''' <summary>An address of 0.0.0.0 keeps the current one (the window sends it for a blank block).</summary>
        Public Sub foSetEthernetConfig(ByVal ip() As Byte, ByVal mask() As Byte, ByVal gateway() As Byte, ByVal dns() As Byte, ByVal wait As Boolean)
            If Device Is Nothing OrElse {ip, mask, gateway, dns}.Any(Function(b) b Is Nothing OrElse b.Length <> 4) Then Return
            With unit.Config.ethConfig
                ' The unit keeps answering at the address the program reaches it on.
                .mask = KeepIfZero(mask, .mask)
                .gateway = KeepIfZero(gateway, .gateway)
                .dns = KeepIfZero(dns, .dns)
                .ip = KeepIfZero(ip, .ip)
            End With
            SystemChanged("Ethernet configuration " & SimulatedUnit.IpText(unit.Config.ethConfig.ip), NEO_DATA_VERSIONS.DATA_VER_ETHERNET)
        End Sub

        Private Shared Function KeepIfZero(value() As Byte, current() As Byte) As Byte()
            If value.All(Function(b) b = 0) Then Return current
            Return CType(value.Clone, Byte())
        End Function

        Public Sub foSetVLAN(ByVal data As UShort, ByVal audio As UShort)
            If Device Is Nothing OrElse data = audio OrElse data < 1 OrElse audio < 1 OrElse data > 4095 OrElse audio > 4095 Then Return
            unit.Config.ethConfig.vlan_datos = data
            unit.Config.ethConfig.vlan_audio = audio
            SystemChanged("VLAN data " & data & " audio " & audio, NEO_DATA_VERSIONS.DATA_VER_ETHERNET)
        End Sub

        Public Sub foSetVLANDefault()
            foSetVLAN(1, 2)
        End Sub

        Private Delegate Sub InfoChange(ByRef info As sNEO240EN_DEVICE_INFO)

        Private Sub SetInfo(what As String, change As InfoChange)
            If Device Is Nothing Then Return
            change(unit.Config.deviceInfo)
            SystemChanged(what, NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        Public Sub foSetSerialNumber(ByVal serial As String, ByVal wait As Boolean)
            If String.IsNullOrEmpty(serial) Then Return
            SetInfo("Serial number " & serial, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.serial = serial)
        End Sub

        Public Sub foSetPlace(ByVal place As String, ByVal wait As Boolean)
            SetInfo("Place " & place, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.place = If(place, ""))
        End Sub

        Public Sub foSetPassL2Enable(ByVal enable As Boolean, ByVal wait As Boolean)
            SetInfo("Password L2 " & If(enable, "enabled", "disabled"), Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.passL2Enable = enable)
        End Sub

        Public Sub foSetPassL3Enable(ByVal enable As Boolean, ByVal wait As Boolean)
            SetInfo("Password L3 " & If(enable, "enabled", "disabled"), Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.passL3Enable = enable)
        End Sub

        ''' <summary>A password of four digits.</summary>
        Public Sub foSetPassL2(ByVal pass As String, ByVal wait As Boolean)
            If Not IsPassword(pass) Then Return
            SetInfo("Password L2 changed", Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.passL2 = pass)
        End Sub

        Public Sub foSetPassL3(ByVal pass As String, ByVal wait As Boolean)
            If Not IsPassword(pass) Then Return
            SetInfo("Password L3 changed", Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.passL3 = pass)
        End Sub

        Private Shared Function IsPassword(pass As String) As Boolean
            Return pass IsNot Nothing AndAlso pass.Length = 4 AndAlso pass.All(Function(c) Char.IsDigit(c))
        End Function

        Public Sub foSetSysUnderSimeControl(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Under Sime control " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.sysUnderSimeControl = value)
        End Sub

        Public Sub foSetPAMicInVAEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("PA mic in VA " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.PA_MIC_in_VA_Enable = value)
        End Sub

        Public Sub foSetPASrcInVAEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("PA sources in VA " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.PA_SRC_in_VA_Enable = value)
        End Sub

        Public Sub foSetPASrcInBattEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("PA sources on battery " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.PA_SRC_in_Batt_Enable = value)
        End Sub

        Public Sub foSetDingDongInPAEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Ding-dong in PA " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.Ptt_ding_dong_in_PA = value)
        End Sub

        Public Sub foSetDingDongInVAEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Ding-dong in VA " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.Ptt_ding_dong_in_VA = value)
        End Sub

        Public Sub foSetPttMicSupervisionDisable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("PTT mic supervision disabled " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.Ptt_supervision_disabled = value)
        End Sub

        Public Sub foSetSystemBeepDisable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("System beep disabled " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.Disable_system_beep = value)
        End Sub

        Public Sub foSetDinamicLimitersDisable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Dynamic limiters disabled " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.Disable_dinamic_limiters = value)
        End Sub

        Public Sub foSetEnablePortXAudioOnEMG(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Port X audio on EMG " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.enablePortXAudioOnEMG = value)
        End Sub

        Public Sub foSetEnablePortXDataOnEMG(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("Port X data on EMG " & value, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.enablePortXDataOnEMG = value)
        End Sub

        Public Sub foSetUserLogEnable(ByVal value As Boolean, ByVal wait As Boolean)
            SetInfo("User log " & If(value, "enabled", "disabled"), Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.enableUserLog = value)
        End Sub

        Public Sub foSetScreenSaverConfig(ByVal enable As Boolean, ByVal hiLevel As Byte, ByVal loLevel As Byte)
            If hiLevel < 1 OrElse hiLevel > 100 OrElse loLevel < 1 OrElse loLevel > 100 Then Return
            SetInfo("Screen saver " & If(enable, "on", "off"), Sub(ByRef i As sNEO240EN_DEVICE_INFO)
                                                                    i.ScreenSaver.enable = enable
                                                                    i.ScreenSaver.hiLevel = hiLevel
                                                                    i.ScreenSaver.loLevel = loLevel
                                                                End Sub)
        End Sub

        Public Sub foSetConductorPriority(ByVal prio As Byte)
            SetInfo("Conductor priority " & prio, Sub(ByRef i As sNEO240EN_DEVICE_INFO) i.conductorPriority = prio)
        End Sub

        ''' <summary>Every setting back to its factory value (Ethernet kept when asked).</summary>
        Public Sub foSetFactoryReset(ByVal keepEthernet As Boolean)
            If Device Is Nothing Then Return
            unit.FactoryReset(keepEthernet)
            unit.AddLog("Factory reset" & If(keepEthernet, " (Ethernet kept)", ""))
            unit.Changed(Enumerable.Range(0, SimulatedUnit.VERSIONS_COUNT).Select(Function(i) CType(i, NEO_DATA_VERSIONS)).ToArray)
        End Sub

#End Region

#Region " Serial ports and VCC "

        Public Sub foSetSerialPortConfig(ByVal isVA As Boolean, ByVal mode As SERIAL_MODES, ByVal baud As SERIAL_BAUD_RATES, ByVal parity As SERIAL_PARITY,
                                         ByVal stopBits As SERIAL_STOP_BITS, ByVal wait As Boolean)
            If Device Is Nothing OrElse Not [Enum].IsDefined(GetType(SERIAL_BAUD_RATES), baud) OrElse Not [Enum].IsDefined(GetType(SERIAL_PARITY), parity) _
                OrElse Not [Enum].IsDefined(GetType(SERIAL_STOP_BITS), stopBits) Then Return
            Dim port As New sNEO240EN_SERIAL_PORT With {.mode = If(isVA, SERIAL_MODES.SERIAL_MODE_485, mode), .baud_rate = baud, .parity = parity, .stopBits = stopBits}
            If isVA Then
                unit.Config.serialPorts.VA = port
            Else
                port.workingInVccMode = unit.Config.vcc.Length > 0 AndAlso port.mode = SERIAL_MODES.SERIAL_MODE_485
                unit.Config.serialPorts.PA = port
            End If
            SystemChanged(If(isVA, "VA", "PA") & " port " & baud.ToString & " " & parity.ToString, NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG)
        End Sub

        ''' <summary>Adds or edits the VCC device at an address (0..7); info Nothing keeps the old one.</summary>
        Public Sub foSetConfigVCC(ByVal addr As Byte, ByVal zoneId As UShort, ByVal info As String, ByVal wait As Boolean)
            If Device Is Nothing OrElse addr > 7 Then Return
            Dim list As List(Of sNEO240EN_VCC_DEVICE) = unit.Config.vcc.ToList
            Dim i As Integer = list.FindIndex(Function(v) v.addr = addr)
            Dim dev As New sNEO240EN_VCC_DEVICE With {.addr = addr, .zoneId = zoneId, .info = If(info, If(i >= 0, list(i).info, ""))}
            If i >= 0 Then list(i) = dev Else list.Add(dev)
            unit.Config.vcc = list.OrderBy(Function(v) v.addr).ToArray
            unit.UpdateVccMode()
            SystemChanged("VCC " & addr & " on zone " & zoneId, NEO_DATA_VERSIONS.NEO_VER_VCC_CONFIG, NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG)
        End Sub

        Public Sub foSetRemoveVCC(ByVal addr As Byte, ByVal wait As Boolean)
            If Device Is Nothing OrElse Not unit.Config.vcc.Any(Function(v) v.addr = addr) Then Return
            unit.Config.vcc = unit.Config.vcc.Where(Function(v) v.addr <> addr).ToArray
            unit.UpdateVccMode()
            SystemChanged("VCC " & addr & " removed", NEO_DATA_VERSIONS.NEO_VER_VCC_CONFIG, NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG)
        End Sub

        Public Sub foSetRemoveAllVCC(ByVal wait As Boolean)
            If Device Is Nothing Then Return
            unit.Config.vcc = {}
            unit.UpdateVccMode()
            SystemChanged("All VCC removed", NEO_DATA_VERSIONS.NEO_VER_VCC_CONFIG, NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG)
        End Sub

        Private selfTest As sNEO240EN_SERIAL_SELFTEST_RESULT

        ''' <summary>
        ''' Loops the PA port to the VA port: each way passes when both ports are set alike
        ''' (baud rate, parity, stop bits) and the PA port works as RS-485.
        ''' </summary>
        Public Sub foSetExecuteSerial485SelfTest()
            If Device Is Nothing Then Return
            unit.RunSelfTest()
            SystemChanged("RS-485 self test " & If(unit.SelfTest.test_error, "failed", "passed"), NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG)
        End Sub

        Public Sub foGet485SelfTestResult()
            If Device IsNot Nothing Then selfTest = unit.SelfTest
        End Sub

        Public ReadOnly Property serial_selftest_result As sNEO240EN_SERIAL_SELFTEST_RESULT
            Get
                Return selfTest
            End Get
        End Property

#End Region

#Region " ACSI "

        Public ReadOnly Property NEOLDAWorkingPath As String
            Get
                Dim p As String = Path.Combine(Path.GetTempPath, "NEOLDA")
                Directory.CreateDirectory(p)
                Return p
            End Get
        End Property

        Private Sub AcsiChanged(what As String)
            unit.RecomputeAcsi()
            SystemChanged(what, NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG)
        End Sub

        Private Delegate Sub AcsiChange(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO)

        Private Function SetAcsi(addr As Integer, what As String, change As AcsiChange) As Boolean
            If Device Is Nothing OrElse addr < 1 OrElse addr > unit.Config.acsi.devices.Length Then Return False
            change(unit.Config.acsi.devices(addr - 1))
            AcsiChanged("ACSI " & addr & ": " & what)
            Return True
        End Function

        ''' <summary>Installs (or changes) the device at an address: its type (index) and priority.</summary>
        Public Sub foSetAddAcsiDevice(ByVal type As Integer, ByVal prio As Byte, ByVal addr As Byte)
            If type < 1 OrElse type >= SimulatedUnit.ACSI_TYPES Then Return
            SetAcsi(addr, "installed", Sub(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO)
                                           d.installed = True
                                           d.type = CByte(type)
                                           d.prio = prio
                                       End Sub)
        End Sub

        Public Sub foSetRemoveAcsiDevice(ByVal addr As Byte)
            SetAcsi(addr, "removed", Sub(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO) d = SimulatedUnit.EmptyAcsiDevice(addr))
        End Sub

        Public Sub foSetAcsiDeviceDescription(ByVal addr As Byte, ByVal description As String)
            SetAcsi(addr, "description", Sub(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO) d.description = If(description, ""))
        End Sub

        ''' <summary>
        ''' The zones of each button of a board (0 = main, 1..8 = extension 0..7) of an installed
        ''' device: zones(button)(slot), 0 = none.
        ''' </summary>
        Public Function foSetACSIBoardConfig(ByVal addr As Byte, ByVal board As Byte, ByVal z0() As UShort, ByVal z1() As UShort, ByVal z2() As UShort, ByVal z3() As UShort,
                                             ByVal z4() As UShort, ByVal z5() As UShort, ByVal z6() As UShort, ByVal z7() As UShort) As Collection
            Dim result As New Collection
            Dim zones()() As UShort = {z0, z1, z2, z3, z4, z5, z6, z7}
            Dim ok As Boolean = board <= 8 AndAlso zones.All(Function(z) z IsNot Nothing AndAlso z.Length = 8) AndAlso
                SetAcsi(addr, "board " & board & " configured",
                        Sub(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO)
                            If Not d.installed Then Return
                            Dim b As sNEO240EN_ACSI_BOARD = If(board = 0, d.mainBoard, d.extBoard(board - 1))
                            For i = 0 To 7
                                b.btn(i).zoneId = CType(zones(i).Clone, UShort())
                            Next
                        End Sub)
            result.Add(If(ok, NEO_RESULT.RESULT_OK, NEO_RESULT.RESULT_ERROR), "state")
            Return result
        End Function

        Public Sub foSetDefaultACSIConfiguration(ByVal addr As Byte)
            SetAcsi(addr, "default configuration", Sub(ByRef d As sNEO240EN_ACSI_DEVICES_TABLE_INFO) SimulatedUnit.DefaultBoards(d))
        End Sub

        Private Const ACSI_HEADER As String = "# NEO ACSI configuration, stand-in format: address, type, priority, description, then each board's zones"

        Public Sub foEncodeACSIDevicesConfiguration(ByVal devices() As sNEO240EN_ACSI_DEVICES_TABLE_INFO, ByVal path As String)
            Dim lines As New List(Of String) From {ACSI_HEADER}
            For Each d In If(devices, {})
                If Not d.installed Then Continue For
                Dim boards = {d.mainBoard}.Concat(d.extBoard).Select(Function(b) String.Join(";", b.btn.Select(Function(x) String.Join(",", x.zoneId))))
                lines.Add(String.Join(vbTab, {d.addr.ToString, d.type.ToString, d.prio.ToString, If(d.description, "").Replace(vbTab, " ")}.Concat(boards)))
            Next
            File.WriteAllLines(path, lines)
        End Sub

        Public Sub foExportAcsiConfiguration(ByVal path As String)
            If Device Is Nothing Then Return
            foEncodeACSIDevicesConfiguration(unit.Config.acsi.devices, path)
        End Sub

        Public Sub foImportAcsiConfiguration(ByVal path As String)
            If Device Is Nothing OrElse Not File.Exists(path) Then Return
            Dim lines() As String = File.ReadAllLines(path)
            If lines.Length = 0 OrElse lines(0) <> ACSI_HEADER Then Return
            Dim devices() As sNEO240EN_ACSI_DEVICES_TABLE_INFO = Enumerable.Range(1, 8).Select(Function(a) SimulatedUnit.EmptyAcsiDevice(CByte(a))).ToArray
            Try
                For Each line In lines.Skip(1)
                    Dim f() As String = line.Split(ControlChars.Tab)
                    Dim addr As Byte = CByte(f(0))
                    With devices(addr - 1)
                        .installed = True
                        .type = CByte(f(1))
                        .prio = CByte(f(2))
                        .description = f(3)
                        For b = 0 To 8
                            Dim buttons() As String = f(4 + b).Split(";"c)
                            Dim board As sNEO240EN_ACSI_BOARD = If(b = 0, .mainBoard, .extBoard(b - 1))
                            For k = 0 To 7
                                board.btn(k).zoneId = buttons(k).Split(","c).Select(Function(z) CUShort(z)).ToArray
                            Next
                        Next
                    End With
                Next
            Catch ex As Exception
                Return
            End Try
            unit.Config.acsi.devices = devices
            AcsiChanged("ACSI configuration imported")
        End Sub

        ''' <summary>Re-reads the list of ACSI firmware files kept on the unit.</summary>
        Public Sub foGetAcsiFirmwareFiles()
            If Device Is Nothing Then Return
            unit.RecomputeAcsi()
            unit.Changed(NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG)
        End Sub

        ''' <summary>Removes an ACSI firmware file kept on the unit, named by its file name.</summary>
        Public Sub foSetAcsiFirmwareRemove(ByVal file As String)
            If Device Is Nothing OrElse Not unit.Config.acsi.firmwareFiles.Any(Function(f) f.fileName = file) Then Return
            unit.PicFiles.Remove(file)
            AcsiChanged("ACSI firmware removed: " & file)
        End Sub

        ''' <summary>Sends an ACSI firmware file to the unit; with addresses, then updates those devices.</summary>
        Public Sub foSendAcsiFirmware(ByVal file As String, ByVal addrs() As Byte)
            If Device Is Nothing Then Return
            Dim name As String = SimulatedUnit.ACSI_FW_PREFIX & Path.GetFileName(If(file, ""))
            Dim data() As Byte = ReadLocal(file)
            StartTransfer(True, name, data, Sub()
                                                unit.PicFiles(name) = data
                                                AcsiChanged("ACSI firmware received: " & name)
                                                If addrs IsNot Nothing Then foSetAcsiFirmwareUpdate(addrs, name)
                                            End Sub)
        End Sub

        Public Sub foSetAcsiFirmwareUpdate(ByVal addr As Byte, ByVal fileOrVersion As String)
            foSetAcsiFirmwareUpdate(New Byte() {addr}, fileOrVersion)
        End Sub

        ''' <summary>Updates discovered devices to a firmware kept on the unit (by file or version).</summary>
        Public Sub foSetAcsiFirmwareUpdate(ByVal addrs() As Byte, ByVal fileOrVersion As String)
            If Device Is Nothing OrElse addrs Is Nothing Then Return
            Dim f As String = unit.AcsiFirmwareFile(fileOrVersion)
            If f Is Nothing Then Return
            Dim started As Boolean = False
            For i = 0 To unit.Config.acsi.discovered.Length - 1
                With unit.Config.acsi.discovered(i)
                    If Not addrs.Contains(.addr) OrElse .fwProgress >= 0 Then Continue For
                    .fwNextVer = SimulatedUnit.AcsiVersion(f)
                    .fwProgress = 0
                    started = True
                End With
            Next
            If Not started Then Return
            AcsiChanged("ACSI firmware update to " & SimulatedUnit.AcsiVersion(f))
            AcsiUpdateStep()
        End Sub

        Private Sub AcsiUpdateStep()
            After(TRANSFER_STEP * 4, Sub()
                                         If unit.StepAcsiUpdates() Then AcsiUpdateStep()
                                         unit.Changed(NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG)
                                     End Sub)
        End Sub

        Public Sub foSetAcsiCancelFwUpdate(ByVal addrs() As Byte)
            If Device Is Nothing OrElse addrs Is Nothing Then Return
            Dim cancelled As Boolean = False
            For i = 0 To unit.Config.acsi.discovered.Length - 1
                With unit.Config.acsi.discovered(i)
                    If addrs.Contains(.addr) AndAlso .fwProgress >= 0 Then
                        .fwProgress = -1
                        .fwNextVer = ""
                        cancelled = True
                    End If
                End With
            Next
            If cancelled Then AcsiChanged("ACSI firmware updates cancelled")
        End Sub

#End Region

    End Class

    Partial Friend Class SimulatedUnit

        Public Const ACSI_TYPES As Integer = 3
        Public Const ACSI_FW_PREFIX As String = "acsi_"
        Public SelfTest As NEO240EN.sNEO240EN_SERIAL_SELFTEST_RESULT

        Friend Sub FactorySystem()
            With Config.gpio
                .pinDir = Enumerable.Repeat(CByte(1), 16).ToArray
                .pinValue = New Byte(15) {}
                .pinRead = New Byte(15) {}
                .ovZone = New UShort(7) {}
                .ovStatus = New Boolean(7) {}
                .cieStatus = Enumerable.Repeat(CByte(1), 10).ToArray
            End With
            OverrideForced.Clear()
            ReadGpio()
            Dim port As New NEO240EN.sNEO240EN_SERIAL_PORT With {.mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_485, .baud_rate = NEO240EN.SERIAL_BAUD_RATES.BAUD_9600,
                .parity = NEO240EN.SERIAL_PARITY.PARITY_NONE, .stopBits = NEO240EN.SERIAL_STOP_BITS.STOP_BITS_1}
            Config.serialPorts.PA = port
            Config.serialPorts.VA = port
            Config.vcc = {}
            SelfTest = New NEO240EN.sNEO240EN_SERIAL_SELFTEST_RESULT
            Config.acsi.devices = Enumerable.Range(1, 8).Select(Function(a) EmptyAcsiDevice(CByte(a))).ToArray
            ' The devices wired to the unit's ACSI bus: two MPS8Z panels on a master.
            Config.acsi.discovered = If(Master, {
                New NEO240EN.sNEO240EN_ACSI_DISCOVERED With {.addr = 1, .prio = 1, .type = 1, .word = True, .fwVer = "v1.02", .fwNextVer = "", .fwProgress = -1},
                New NEO240EN.sNEO240EN_ACSI_DISCOVERED With {.addr = 2, .prio = 2, .type = 1, .word = True, .fwVer = "v1.02", .fwNextVer = "", .fwProgress = -1}},
                New NEO240EN.sNEO240EN_ACSI_DISCOVERED() {})
            RecomputeAcsi()
        End Sub

        ''' <summary>What the pins read and the override outputs show, from the settings and the zones.</summary>
        Public Sub ReadGpio()
            With Config.gpio
                For p = 0 To 15
                    ' An output reads back its level; nothing drives the simulated inputs.
                    .pinRead(p) = If(.pinDir(p) = 0, .pinValue(p), CByte(0))
                Next
                For o = 0 To 7
                    Dim zi As Integer = ZoneIndex(.ovZone(o))
                    .ovStatus(o) = OverrideForced.Contains(o + 1) OrElse (zi >= 0 AndAlso Config.zm.zones(zi).emgActive)
                Next
            End With
        End Sub

        ''' <summary>Override outputs switched on by events.</summary>
        Public ReadOnly OverrideForced As New HashSet(Of Integer)

        Public Function GpioInputActive(n As Integer) As Boolean
            If n < 1 OrElse n > 16 OrElse Config.gpio.pinRead Is Nothing Then Return False
            Return Config.gpio.pinDir(n - 1) = 1 AndAlso Config.gpio.pinRead(n - 1) = 1
        End Function

        ''' <summary>An event's action on a GPIO output pin or an override output.</summary>
        Public Sub SetGpioOutput(isOverride As Boolean, n As Integer, value As Boolean)
            If isOverride Then
                If value Then OverrideForced.Add(n) Else OverrideForced.Remove(n)
            ElseIf n >= 1 AndAlso n <= 16 AndAlso Config.gpio.pinDir(n - 1) = 0 Then
                Config.gpio.pinValue(n - 1) = If(value, CByte(1), CByte(0))
            End If
            ReadGpio()
            Changed(NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION)
        End Sub

        Public Sub UpdateVccMode()
            Config.serialPorts.PA.workingInVccMode = Config.vcc.Length > 0 AndAlso Config.serialPorts.PA.mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_485
        End Sub

        Public Sub RunSelfTest()
            Dim pa As NEO240EN.sNEO240EN_SERIAL_PORT = Config.serialPorts.PA
            Dim va As NEO240EN.sNEO240EN_SERIAL_PORT = Config.serialPorts.VA
            Dim same As Boolean = pa.baud_rate = va.baud_rate AndAlso pa.parity = va.parity AndAlso pa.stopBits = va.stopBits
            SelfTest.lastExecution = Date.Now
            SelfTest.PA_to_VA_error = Not same OrElse pa.mode <> NEO240EN.SERIAL_MODES.SERIAL_MODE_485
            SelfTest.VA_to_PA_error = Not same
            SelfTest.test_error = SelfTest.PA_to_VA_error OrElse SelfTest.VA_to_PA_error
        End Sub

        Public Shared Function EmptyAcsiDevice(addr As Byte) As NEO240EN.sNEO240EN_ACSI_DEVICES_TABLE_INFO
            Dim d As New NEO240EN.sNEO240EN_ACSI_DEVICES_TABLE_INFO With {.addr = addr, .prio = addr, .type = 0, .description = ""}
            d.mainBoard = NewBoard(False)
            d.extBoard = Enumerable.Range(0, 8).Select(Function(i) NewBoard(False)).ToArray
            Return d
        End Function

        Private Shared Function NewBoard(present As Boolean) As NEO240EN.sNEO240EN_ACSI_BOARD
            Return New NEO240EN.sNEO240EN_ACSI_BOARD With {.present = present,
                .btn = Enumerable.Range(0, 8).Select(Function(i) New NEO240EN.sNEO240EN_ACSI_BUTTON With {.zoneId = New UShort(7) {}}).ToArray}
        End Function

        ''' <summary>The default board configuration: button n of the main board calls zone n.</summary>
        Public Shared Sub DefaultBoards(ByRef d As NEO240EN.sNEO240EN_ACSI_DEVICES_TABLE_INFO)
            Dim present As Boolean = d.mainBoard.present
            d.mainBoard = NewBoard(present)
            For b = 0 To 7
                d.mainBoard.btn(b).zoneId(0) = CUShort(b + 1)
            Next
            For e = 0 To 7
                d.extBoard(e) = NewBoard(d.extBoard(e).present)
            Next
        End Sub

        ''' <summary>Found, missing and conflict flags from the bus; the firmware files on the unit.</summary>
        Public Sub RecomputeAcsi()
            For i = 0 To Config.acsi.devices.Length - 1
                With Config.acsi.devices(i)
                    Dim addr As Byte = .addr
                    Dim found As Integer = Array.FindIndex(Config.acsi.discovered, Function(x) x.addr = addr)
                    .found = found >= 0
                    .missing = .installed AndAlso Not .found
                    .conflict = .installed AndAlso .found AndAlso Config.acsi.discovered(found).type <> .type
                    .mainBoard.present = .installed AndAlso .found
                End With
            Next
            Config.acsi.firmwareFiles = PicFiles.Keys.Where(Function(k) k.StartsWith(ACSI_FW_PREFIX)).OrderBy(Function(k) k).
                Select(Function(k) New NEO240EN.sNEO240EN_ACSI_FIRMWARE_FILE With {.fileName = k, .fwVer = AcsiVersion(k)}).ToArray
        End Sub

        ''' <summary>The version in a firmware file's name ("..._v1.03.bin" gives "v1.03").</summary>
        Public Shared Function AcsiVersion(fileName As String) As String
            Dim m As Match = Regex.Match(fileName, "v\d+(\.\d+)*", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Value.ToLower, "v0")
        End Function

        Public Function AcsiFirmwareFile(fileOrVersion As String) As String
            If fileOrVersion Is Nothing Then Return Nothing
            For Each f In Config.acsi.firmwareFiles
                If f.fileName = fileOrVersion OrElse f.fwVer = fileOrVersion Then Return f.fileName
            Next
            Return Nothing
        End Function

        ''' <summary>Moves the running ACSI firmware updates on; True while any still runs.</summary>
        Public Function StepAcsiUpdates() As Boolean
            Dim running As Boolean = False
            For i = 0 To Config.acsi.discovered.Length - 1
                With Config.acsi.discovered(i)
                    If .fwProgress < 0 Then Continue For
                    .fwProgress = Math.Min(100, .fwProgress + 20)
                    If .fwProgress >= 100 Then
                        AddLog("ACSI " & .addr & " updated to " & .fwNextVer)
                        .fwVer = .fwNextVer
                        .fwNextVer = ""
                        .fwProgress = -1
                    Else
                        running = True
                    End If
                End With
            Next
            Return running
        End Function

    End Class

End Namespace
