' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' NEO240EN is the driver object the program holds: it connects to a simulated unit (Unit.vb),
' reads its state, sends it commands and raises the unit's events on the thread that made it.
' This file holds the connection, data versions, resets, file transfers and logs; each group of
' windows has its commands in its own NEO240EN.<group>.vb file.
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        ' Delays of the simulated unit (ms): answer after connecting, data read, reset, transfer step.
        Private Const ANSWER_DELAY As Integer = 150
        Private Const READ_DELAY As Integer = 400
        Private Const RESET_DELAY As Integer = 1500
        Private Const TRANSFER_STEP As Integer = 100
        Private Const TRANSFER_STEPS As Integer = 25

        Public Event data_On_Date()
        Public Event receive_Adau_Config_Data()
        Public Event event_Manager_On_Date()
        Public Event device_reset_occurred()
        Public Event udp_file_transfer_ok()
        Public Event udp_file_transfer_error()
        Public Event udp_file_transfer_denied()
        Public Event udp_file_transfer_aborted()
        Public Event unplug_to_finish_fw_update()
        Public Event firmware_update_result(ByVal ok As Boolean)
        Public Event received_Log()

        Private ReadOnly context As SynchronizationContext
        Private unit As SimulatedUnit
        Private address As String
        Private bound As Boolean
        Private isConnected As Boolean
        Private dataRead As Boolean
        Private ReadOnly dll(SimulatedUnit.VERSIONS_COUNT - 1) As Int16
        Private ReadOnly syncEnabled(SimulatedUnit.VERSIONS_COUNT - 1) As Boolean
        Private ReadOnly pending As New List(Of Timer)
        Private session As Integer

        Public Property BroadcastMode As Boolean

        Public Sub New()
            context = SynchronizationContext.Current
            For i = 0 To syncEnabled.Length - 1
                syncEnabled(i) = True
            Next
        End Sub

#Region " Events and timing "

        ''' <summary>Runs the action on the thread that made this object.</summary>
        Friend Sub Post(action As Action)
            If context Is Nothing Then
                action()
            Else
                context.Post(Sub(s) action(), Nothing)
            End If
        End Sub

        ''' <summary>
        ''' Runs the action after a delay, on the thread that made this object, unless the object
        ''' was closed or reconnected meanwhile.
        ''' </summary>
        Friend Sub After(ms As Integer, action As Action)
            Dim mySession As Integer = session
            Dim t As Timer = Nothing
            t = New Timer(Sub(s)
                              SyncLock pending
                                  pending.Remove(t)
                              End SyncLock
                              t.Dispose()
                              Post(Sub()
                                       If session = mySession Then action()
                                   End Sub)
                          End Sub, Nothing, Timeout.Infinite, Timeout.Infinite)
            SyncLock pending
                pending.Add(t)
            End SyncLock
            t.Change(ms, Timeout.Infinite)
        End Sub

        ''' <summary>Called by the unit after a change: reads the new data and raises the events.</summary>
        Friend Sub UnitChanged(touched() As NEO_DATA_VERSIONS)
            If Not isConnected Then Return
            ReadVersions()
            Post(Sub()
                     If Not isConnected Then Return
                     If touched.Contains(NEO_DATA_VERSIONS.EVENTS_VERSION) Then RaiseEvent event_Manager_On_Date()
                     If touched.Contains(NEO_DATA_VERSIONS.ADAU) Then RaiseEvent receive_Adau_Config_Data()
                     RaiseEvent data_On_Date()
                 End Sub)
        End Sub

        Private Sub ReadVersions()
            For i = 0 To dll.Length - 1
                If syncEnabled(i) Then dll(i) = unit.Versions(i)
            Next
        End Sub

        ''' <summary>The unit this object is connected to; Nothing when not connected.</summary>
        Friend ReadOnly Property Device As SimulatedUnit
            Get
                If isConnected Then Return unit
                Return Nothing
            End Get
        End Property

#End Region

#Region " Connection "

        ''' <summary>
        ''' Binds to the address. "state" is 1 when the address parses, 0 otherwise; Connected turns
        ''' True a moment later if a unit answers there, and OnDate once its data has been read.
        ''' </summary>
        Public Function foConnect(ByVal ip As String, ByVal port As Integer, ByVal broadcast As Boolean) As Collection
            Dim result As New Collection
            Dim addr As IPAddress = Nothing
            If bound Then pClose()
            If ip IsNot Nothing AndAlso ip.Split("."c).Length = 4 AndAlso IPAddress.TryParse(ip.Trim, addr) Then
                address = addr.ToString
                bound = True
                session += 1
                Dim u As SimulatedUnit = SimulatedUnit.Find(address)
                If u IsNot Nothing Then After(ANSWER_DELAY, Sub() Attach(u))
                result.Add(1, "state")
            Else
                result.Add(0, "state")
            End If
            Return result
        End Function

        Private Sub Attach(u As SimulatedUnit)
            unit = u
            isConnected = True
            dataRead = False
            If Not u.Clients.Contains(Me) Then u.Clients.Add(Me)
            u.AddLog("Connection from " & If(BroadcastMode, "broadcast ", "") & "client")
            After(READ_DELAY, Sub()
                                  dataRead = True
                                  ReadVersions()
                                  RaiseEvent data_On_Date()
                              End Sub)
        End Sub

        Private Sub Detach()
            If unit IsNot Nothing Then unit.Clients.Remove(Me)
            isConnected = False
            dataRead = False
            session += 1
            StopTransfer()
        End Sub

        Public Sub pClose()
            Detach()
            bound = False
        End Sub

        Public Sub Dispose()
            pClose()
        End Sub

        Public Sub pSetOnline(ByVal value As Boolean)
        End Sub

        Public ReadOnly Property Connected As Boolean
            Get
                Return isConnected
            End Get
        End Property

        ''' <summary>The unit's configuration, as last read from it.</summary>
        Public ReadOnly Property NeoConfig As sNEO240EN_NEO_CONFIG
            Get
                If unit Is Nothing Then Return New sNEO240EN_NEO_CONFIG
                Dim c As sNEO240EN_NEO_CONFIG = unit.Config
                c.events = ReportedEvents(c.events)
                Return c
            End Get
        End Property

        ''' <summary>
        ''' True when the data of that version (all of them by default) has been read from the unit.
        ''' </summary>
        Public Function OnDate(Optional ByVal version As NEO_DATA_VERSIONS = NEO_DATA_VERSIONS.ALL) As Boolean
            If Not isConnected OrElse Not dataRead Then Return False
            If version >= 0 AndAlso version < dll.Length Then Return dll(version) = unit.Versions(version)
            For i = 0 To dll.Length - 1
                If syncEnabled(i) AndAlso dll(i) <> unit.Versions(i) Then Return False
            Next
            Return True
        End Function

        Public Function get_OnDate(ByVal version As NEO_DATA_VERSIONS) As Boolean
            Return OnDate(version)
        End Function

        ''' <summary>The unit's data versions.</summary>
        Public ReadOnly Property pvneo As Int16()
            Get
                If Not isConnected Then Return Nothing
                Return CType(unit.Versions.Clone, Int16())
            End Get
        End Property

        ''' <summary>The data versions this object has read.</summary>
        Public ReadOnly Property pvdll As Int16()
            Get
                If Not isConnected Then Return Nothing
                Return CType(dll.Clone, Int16())
            End Get
        End Property

        ''' <summary>Turns the reading of one data version (or all) on or off.</summary>
        Public Sub SetParameterSyncEnable(ByVal version As NEO_DATA_VERSIONS, ByVal enable As Boolean)
            For i = 0 To syncEnabled.Length - 1
                If i = version OrElse version < 0 OrElse version >= syncEnabled.Length Then syncEnabled(i) = enable
            Next
            If enable AndAlso isConnected Then
                ReadVersions()
                Post(Sub() RaiseEvent data_On_Date())
            End If
        End Sub

        Public Function GetParameterSyncEnable(ByVal version As NEO_DATA_VERSIONS) As Boolean
            If version < 0 OrElse version >= syncEnabled.Length Then Return syncEnabled.All(Function(b) b)
            Return syncEnabled(version)
        End Function

        ''' <summary>The unlock call for actions while EMG is active; the code is taken as given.</summary>
        Public Sub EnableAllActionsWhenEMGActive(ByVal code As String, ByVal mode As Integer)
        End Sub

#End Region

#Region " Resets "

        ''' <summary>The unit restarts: every connection drops for a moment and comes back.</summary>
        Public Sub foSetSoftwareReset()
            ResetUnit("Software reset")
        End Sub

        Public Sub foSetResetETX()
            ResetUnit("ETX reset")
        End Sub

        Public Sub foSetResetFrontal()
            If Device Is Nothing Then Return
            unit.AddLog("Front panel reset")
            unit.Changed(NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        Public Sub foSetOrderCalibration()
            If Device Is Nothing Then Return
            unit.AddLog("Screen calibration ordered")
            unit.Changed(NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

        Private Sub ResetUnit(what As String)
            If Device Is Nothing Then Return
            Dim u As SimulatedUnit = unit
            u.AddLog(what)
            For Each c In u.Clients.ToArray
                c.DropForReset(u)
            Next
        End Sub

        Private Sub DropForReset(u As SimulatedUnit)
            Detach()
            Post(Sub() RaiseEvent device_reset_occurred())
            After(RESET_DELAY, Sub()
                                   If bound Then Attach(u)
                               End Sub)
        End Sub

#End Region

#Region " File transfers "

        Private transferStatus As sNEO240EN_FILE_TRANSFER_STATUS
        Private transferTimer As Timer
        Private transferStart As Date
        Private transferDone As Action

        Public ReadOnly Property FileTransferStatus As sNEO240EN_FILE_TRANSFER_STATUS
            Get
                Return transferStatus
            End Get
        End Property

        ''' <summary>
        ''' Moves a file to or from the unit over a few seconds, reporting progress, then runs done and
        ''' raises udp_file_transfer_ok. Refused while another transfer runs; data that is missing or
        ''' empty raises udp_file_transfer_error.
        ''' </summary>
        Friend Function StartTransfer(sending As Boolean, remoteName As String, data() As Byte, done As Action) As Boolean
            If Device Is Nothing Then
                Post(Sub() RaiseEvent udp_file_transfer_error())
                Return False
            End If
            If transferStatus.sending OrElse transferStatus.recieving Then
                Post(Sub() RaiseEvent udp_file_transfer_denied())
                Return False
            End If
            If data Is Nothing OrElse data.Length = 0 Then
                unit.AddLog("File transfer failed: " & remoteName, "logERR.bin")
                Post(Sub() RaiseEvent udp_file_transfer_error())
                Return False
            End If
            transferStatus = New sNEO240EN_FILE_TRANSFER_STATUS With {
                .sending = sending, .recieving = Not sending, .remoteFileName = remoteName}
            transferStart = Date.Now
            transferDone = done
            Dim mySession As Integer = session
            transferTimer = New Timer(Sub(s) Post(Sub() TransferStep(mySession)), Nothing, TRANSFER_STEP, TRANSFER_STEP)
            Return True
        End Function

        Private Sub TransferStep(mySession As Integer)
            If mySession <> session OrElse transferTimer Is Nothing Then Return
            transferStatus.progress = Math.Min(100, transferStatus.progress + 100 \ TRANSFER_STEPS)
            transferStatus.elapsedTime = Date.Now - transferStart
            If transferStatus.progress < 100 Then Return
            Dim done As Action = transferDone
            StopTransfer()
            If done IsNot Nothing Then done()
            RaiseEvent udp_file_transfer_ok()
        End Sub

        Private Function StopTransfer() As Boolean
            Dim running As Boolean = transferStatus.sending OrElse transferStatus.recieving
            If transferTimer IsNot Nothing Then transferTimer.Dispose()
            transferTimer = Nothing
            transferDone = Nothing
            transferStatus = New sNEO240EN_FILE_TRANSFER_STATUS
            Return running
        End Function

        Public Sub foUdpFileAbortTransfers()
            If StopTransfer() Then
                If unit IsNot Nothing Then unit.AddLog("File transfer aborted")
                Post(Sub() RaiseEvent udp_file_transfer_aborted())
            End If
        End Sub

        ''' <summary>Reads a local file for sending; Nothing when it is missing.</summary>
        Friend Shared Function ReadLocal(path As String) As Byte()
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return Nothing
            Return File.ReadAllBytes(path)
        End Function

        ''' <summary>
        ''' Sends a NEO firmware file (or, with send False, uses the one already on the unit's card).
        ''' "state" is 1 when the update was started.
        ''' </summary>
        Public Function foSetNEOFirmwareUpdate(ByVal file As String, ByVal send As Boolean) As Collection
            Dim result As New Collection
            Dim name As String = Path.GetFileName(If(file, ""))
            Dim started As Boolean = False
            If Device IsNot Nothing Then
                If send Then
                    started = StartTransfer(True, name, ReadLocal(file), Sub()
                                                                             unit.PicFiles(name) = ReadLocal(file)
                                                                             Post(Sub() FirmwareInstalled(name))
                                                                         End Sub)
                ElseIf unit.PicFiles.ContainsKey(name) AndAlso Not (transferStatus.sending OrElse transferStatus.recieving) Then
                    started = True
                    After(ANSWER_DELAY, Sub() FirmwareInstalled(name))
                End If
            End If
            result.Add(If(started, 1, 0), "state")
            Return result
        End Function

        ''' <summary>
        ''' The unit takes the firmware (after the transfer's end when it was sent) and asks to be
        ''' powered off and on to finish, the last word of an update.
        ''' </summary>
        Private Sub FirmwareInstalled(name As String)
            unit.AddLog("Firmware update from " & name)
            RaiseEvent firmware_update_result(True)
            RaiseEvent unplug_to_finish_fw_update()
        End Sub

#End Region

#Region " Logs "

        Private Const LOG_HEADER As String = "# NEO log, stand-in format: one entry a line, ISO date, a tab, the text"

        ''' <summary>The bytes of a log as the unit hands it over.</summary>
        Friend Shared Function EncodeLog(name As String, entries As List(Of stNEO_LOG_ENTRY)) As Byte()
            Dim lines As New List(Of String)
            If Not name.EndsWith(".log", StringComparison.OrdinalIgnoreCase) Then lines.Add(LOG_HEADER)
            For Each e In entries
                If name.EndsWith(".log", StringComparison.OrdinalIgnoreCase) Then
                    lines.Add(e.fecha.ToString("yyyy-MM-dd HH:mm:ss") & " " & e.text)
                Else
                    lines.Add(e.fecha.ToString("s") & ControlChars.Tab & e.text)
                End If
            Next
            Return Text.Encoding.UTF8.GetBytes(String.Join(vbCrLf, lines) & vbCrLf)
        End Function

        ''' <summary>
        ''' Reads a downloaded log back into stNEO_LOG_ENTRY items (1-based); Nothing when the file is
        ''' missing or not in the log format.
        ''' </summary>
        Public Shared Function foLogDecode(ByVal file As String) As Collection
            If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return Nothing
            Dim lines() As String = IO.File.ReadAllLines(file)
            If lines.Length = 0 OrElse lines(0) <> LOG_HEADER Then Return Nothing
            Dim result As New Collection
            For Each line In lines.Skip(1)
                Dim tab As Integer = line.IndexOf(ControlChars.Tab)
                Dim d As Date
                If tab < 0 OrElse Not Date.TryParse(line.Substring(0, tab), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Continue For
                result.Add(New stNEO_LOG_ENTRY With {.fecha = d, .text = line.Substring(tab + 1)})
            Next
            Return result
        End Function

        ''' <summary>Clears one of the unit's logs by its code.</summary>
        Public Sub foSetClearLog(ByVal code As Integer)
            If Device Is Nothing Then Return
            Dim name As String
            Select Case code
                Case &H21 : name = "logDIS.bin"
                Case &HB : name = "logFLT.bin"
                Case &H16 : name = "logEMG.bin"
                Case &H2C : name = "logERR.bin"
                Case Else : Return
            End Select
            unit.Logs(name).Clear()
            unit.AddLog("Log cleared: " & name)
            unit.Changed(NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO)
        End Sub

#End Region

    End Class

End Namespace
