' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' Events: the unit's event manager (triggers, conditions, actions, events), the shared builders
' that encode a trigger or an action into bytes (the stand-in's own encoding) and the decoders that
' read them back, event execution, and the export / import of the event configuration.
Imports System.IO
Imports System.Text

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        Public Enum eEvents_RetType As Byte
            signal = 1
            cond = 2
            state = 3
        End Enum

        Public Enum TRIGGER_SYS_TYPES As Byte
            PA = 1
            VA = 2
            FLT = 3
            DIS = 4
        End Enum

        Public Enum TRIGGER_SYS_ACTIVATION As Byte
            Enter = 1
            [Exit] = 2
            Active = 3
            Inactive = 4
        End Enum

#Region " Types "

        Public Structure sT_TRIGGER
            Public id As Byte
            Public code As String
            Public in_use As Boolean
            Public name As String
            Public desc As String
            Public data() As Byte
        End Structure

        Public Structure sT_CONDITION
            Public id As Byte
            Public in_use As Boolean
            Public enabled As Boolean
            Public expr As String
            Public name As String
            Public desc As String
        End Structure

        Public Structure sT_ACTION
            Public id As Byte
            Public in_use As Boolean
            Public name As String
            Public desc As String
            Public data() As Byte
        End Structure

        Public Structure sT_EVENT
            Public id As Byte
            Public uiid As UInteger
            Public in_use As Boolean
            Public enabled As Boolean
            Public prio As Byte
            Public cond_in As Byte
            Public cond_out As Byte
            Public actions() As Byte
            Public partialEvent As Boolean
            Public ret As Byte
            Public undoChanges As Boolean
            Public evacSequence As Boolean
            Public rememberTrig As Boolean
            Public repetitions As Byte
            Public to_min As Byte
            Public to_sec As Byte
            Public name As String
            Public desc As String
            ''' <summary>Nothing until the event first runs.</summary>
            Public lastExecution As Date?
        End Structure

        Public Structure sNEO240EN_EVENTS
            Public tCount As Integer
            Public cCount As Integer
            Public aCount As Integer
            Public eCount As Integer
            Public evacCount As Integer
            Public tActive() As String
            Public cActive() As Byte
            Public eActive() As Byte
            Public eInExecution() As Byte
            Public tInstalled() As sT_TRIGGER
            Public cInstalled() As sT_CONDITION
            Public aInstalled() As sT_ACTION
            Public eInstalled() As sT_EVENT
        End Structure

        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public events As sNEO240EN_EVENTS
        End Structure

        ''' <summary>What a decoder makes of a trigger or an action.</summary>
        Public Class DecodedItem
            Public info As String
        End Class

#End Region

#Region " Trigger builders and decoder "

        ' Trigger data: the type letter of the code, then its parameters.
        Private Shared Function Trigger(letter As Char, number As Integer, ParamArray data() As Byte) As Collection
            Dim c As New Collection
            c.Add(letter & number.ToString("00"), "code")
            c.Add(New Byte() {AscW(letter)}.Concat(data).ToArray, "data")
            Return c
        End Function

        ''' <summary>GPIO input n (1..14), or with eci the ECI general (0) / zonal (1..8) input.</summary>
        Public Shared Function fBuildTriggerGPIO(ByVal n As Byte, ByVal eci As Boolean) As Collection
            Return Trigger("G"c, If(eci, 20 + n, n), n, If(eci, 1, 0))
        End Function

        Public Shared Function fBuildTriggerUDP(ByVal command() As Byte) As Collection
            If command Is Nothing OrElse command.Length = 0 Then Return Nothing
            Return Trigger("U"c, 1, command)
        End Function

        Public Shared Function fBuildTriggerUDP(ByVal command As String) As Collection
            Return fBuildTriggerUDP(Encoding.ASCII.GetBytes(If(command, "")))
        End Function

        Public Shared Function fBuildTriggerRS485(ByVal command() As Byte, ByVal useVA As Boolean) As Collection
            If command Is Nothing OrElse command.Length = 0 Then Return Nothing
            Return Trigger("R"c, 1, New Byte() {If(useVA, 1, 0)}.Concat(command).ToArray)
        End Function

        Public Shared Function fBuildTriggerRS485(ByVal command As String, ByVal useVA As Boolean) As Collection
            Return fBuildTriggerRS485(Encoding.ASCII.GetBytes(If(command, "")), useVA)
        End Function

        Public Shared Function fBuildTriggerCondition(ByVal id As Byte) As Collection
            Return Trigger("C"c, 1, id)
        End Function

        Public Shared Function fBuildTriggerEvent(ByVal id As Byte) As Collection
            Return Trigger("E"c, 1, id)
        End Function

        ''' <summary>Audio on a source (0 = any) above a level (dB).</summary>
        Public Shared Function fBuildTriggerInput(ByVal source As Byte, ByVal level As SByte) As Collection
            Return Trigger("I"c, 1, source, CByte(level And &HFF))
        End Function

        Public Shared Function fBuildTriggerDateSingle(ByVal d As Date, ByVal anyYear As Boolean, ByVal anyMonth As Boolean, ByVal anyDay As Boolean) As Collection
            Return Trigger("D"c, 1, 0, CByte(d.Year - 2000), CByte(d.Month), CByte(d.Day), Flag(anyYear), Flag(anyMonth), Flag(anyDay))
        End Function

        Public Shared Function fBuildTriggerDatePeriod(ByVal start As Date, ByVal finish As Date, ByVal anyYear As Boolean, ByVal anyMonth As Boolean, ByVal anyDay As Boolean) As Collection
            If finish < start Then Return Nothing
            Return Trigger("D"c, 1, 1, CByte(start.Year - 2000), CByte(start.Month), CByte(start.Day),
                           CByte(finish.Year - 2000), CByte(finish.Month), CByte(finish.Day), Flag(anyYear), Flag(anyMonth), Flag(anyDay))
        End Function

        ''' <summary>Days of the week, 0 = Sunday.</summary>
        Public Shared Function fBuildTriggerDateDOW(ByVal days() As Byte) As Collection
            If days Is Nothing OrElse days.Length = 0 OrElse days.Any(Function(d) d > 6) Then Return Nothing
            Return Trigger("D"c, 1, New Byte() {2}.Concat(days).ToArray)
        End Function

        Public Shared Function fBuildTriggerTime(ByVal h As Byte, ByVal m As Byte, ByVal s As Byte) As Collection
            If h > 23 OrElse m > 59 OrElse s > 59 Then Return Nothing
            Return Trigger("T"c, 1, h, m, s)
        End Function

        Public Shared Function fBuildTriggerTime(ByVal h As Byte, ByVal m As Byte, ByVal s As Byte, ByVal h2 As Byte, ByVal m2 As Byte, ByVal s2 As Byte) As Collection
            If h > 23 OrElse m > 59 OrElse s > 59 OrElse h2 > 23 OrElse m2 > 59 OrElse s2 > 59 Then Return Nothing
            Return Trigger("T"c, 1, h, m, s, h2, m2, s2)
        End Function

        ''' <summary>An ACSI device's button; 0 in any field means any.</summary>
        Public Shared Function fBuildTriggerACSI(ByVal type As Byte, ByVal addr As Byte, ByVal button As Byte) As Collection
            Return Trigger("A"c, 1, type, addr, button)
        End Function

        Public Shared Function fBuildTriggerSYS(ByVal type As TRIGGER_SYS_TYPES, ByVal activation As TRIGGER_SYS_ACTIVATION) As Collection
            If type < 1 OrElse type > 4 OrElse activation < 1 OrElse activation > 4 Then Return Nothing
            Return Trigger("S"c, 1, CByte(type), CByte(activation))
        End Function

        Public Shared Function fBuildTriggerECI(ByVal input As UShort) As Collection
            If input < 1 OrElse input > 1024 Then Return Nothing
            Return Trigger("e"c, 1, CByte(input >> 8), CByte(input And &HFF))
        End Function

        Private Shared Function Flag(b As Boolean) As Byte
            Return If(b, CByte(1), CByte(0))
        End Function

        Private Shared Function Bytes(data() As Byte, from As Integer) As String
            Return String.Join(" ", data.Skip(from).Select(Function(b) b.ToString("X2")))
        End Function

        Private Shared ReadOnly DAY_NAMES() As String = {"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"}
        Private Shared ReadOnly INPUT_NAMES() As String = {"Any input", "Input #1", "Input #2", "Input #3", "Input #4", "Input #5", "Mic", "Record"}

        ''' <summary>A trigger in words; Nothing when its data can't be read.</summary>
        Public Shared Function fDecodeTrigger(ByVal t As sT_TRIGGER) As Object
            Dim d() As Byte = t.data
            If d Is Nothing OrElse d.Length < 1 Then Return Nothing
            Dim info As String = Nothing
            Try
                Select Case ChrW(d(0))
                    Case "G"c
                        info = If(d(2) = 1, If(d(1) = 0, "ECI general input", "ECI zonal input #" & d(1).ToString("00")), "GPIO input #" & d(1).ToString("00"))
                    Case "U"c : info = "UDP command: " & Bytes(d, 1)
                    Case "R"c : info = "RS485 " & If(d(1) = 1, "VA", "PA") & " command: " & Bytes(d, 2)
                    Case "C"c : info = "Condition " & d(1).ToString("00")
                    Case "E"c : info = "Event " & d(1).ToString("00")
                    Case "I"c : info = INPUT_NAMES(d(1)) & " above " & CSByte(If(d(2) > 127, CInt(d(2)) - 256, d(2))) & " dB"
                    Case "D"c
                        Dim anyText As Func(Of Integer, String) = Function(k) If(d(k) = 1, " any year", "") & If(d(k + 1) = 1, " any month", "") & If(d(k + 2) = 1, " any day", "")
                        Select Case d(1)
                            Case 0 : info = "Date " & New Date(2000 + d(2), d(3), d(4)).ToString("yyyy-MM-dd") & anyText(5)
                            Case 1 : info = "Period " & New Date(2000 + d(2), d(3), d(4)).ToString("yyyy-MM-dd") & " to " & New Date(2000 + d(5), d(6), d(7)).ToString("yyyy-MM-dd") & anyText(8)
                            Case 2 : info = "Days " & String.Join(",", d.Skip(2).Select(Function(x) DAY_NAMES(x)))
                        End Select
                    Case "T"c
                        info = "Time " & d(1).ToString("00") & ":" & d(2).ToString("00") & ":" & d(3).ToString("00")
                        If d.Length >= 7 Then info &= " to " & d(4).ToString("00") & ":" & d(5).ToString("00") & ":" & d(6).ToString("00")
                    Case "A"c : info = "ACSI type " & AnyOr(d(1)) & ", address " & AnyOr(d(2)) & ", button " & AnyOr(d(3))
                    Case "S"c : info = "System " & CType(d(1), TRIGGER_SYS_TYPES).ToString & " " & CType(d(2), TRIGGER_SYS_ACTIVATION).ToString
                    Case "e"c : info = "ECI input " & (CInt(d(1)) << 8 Or d(2))
                End Select
            Catch ex As Exception
                info = Nothing
            End Try
            If info Is Nothing Then Return Nothing
            Return New DecodedItem With {.info = info}
        End Function

        Private Shared Function AnyOr(b As Byte) As String
            Return If(b = 0, "any", b.ToString)
        End Function

#End Region

#Region " Action builders and decoder "

        ' Action data: the type, then its parameters; lists of ids as a count and 2-byte values.
        Private Enum ActionType As Byte
            Route = 1
            Volume = 2
            VolumeIncrement = 3
            Mute = 4
            UdpCommand = 5
            Rs485Command = 6
            SetGpio = 7
            SetOverride = 8
            PlayMessage = 9
            Delay = 10
            UndoChanges = 11
            ExecuteActions = 12
            EnterEmg = 13
            ExitEmg = 14
        End Enum

        Private Shared Function Ids(list() As UShort) As Byte()
            If list Is Nothing Then Return {0}
            Dim b As New List(Of Byte) From {CByte(list.Length)}
            For Each id In list
                b.Add(CByte(id >> 8))
                b.Add(CByte(id And &HFF))
            Next
            Return b.ToArray
        End Function

        Private Shared Function ReadIds(d() As Byte, ByRef pos As Integer) As UShort()
            Dim n As Integer = d(pos)
            Dim list(n - 1) As UShort
            For i = 0 To n - 1
                list(i) = CUShort(CInt(d(pos + 1 + 2 * i)) << 8 Or d(pos + 2 + 2 * i))
            Next
            pos += 1 + 2 * n
            Return list
        End Function

        Private Shared Function Action(type As ActionType, ParamArray parts()() As Byte) As Byte()
            Dim b As New List(Of Byte) From {type}
            For Each p In parts
                b.AddRange(p)
            Next
            Return b.ToArray
        End Function

        Public Shared Function fBuildActionRoute(ByVal source As UShort, ByVal zones() As UShort) As Byte()
            If zones Is Nothing OrElse zones.Length = 0 Then Return Nothing
            Return Action(ActionType.Route, Ids({source}).Skip(1).ToArray, Ids(zones))
        End Function

        Private Shared Function VolumeAction(type As ActionType, vol As Short, sources() As UShort, zones() As UShort) As Byte()
            If sources Is Nothing AndAlso zones Is Nothing Then Return Nothing
            Return Action(type, {CByte((vol >> 8) And &HFF), CByte(vol And &HFF)}, Ids(sources), Ids(zones))
        End Function

        Public Shared Function fBuildActionVol(ByVal vol As Short, ByVal sources() As UShort, ByVal zones() As UShort) As Byte()
            Return VolumeAction(ActionType.Volume, vol, sources, zones)
        End Function

        Public Shared Function fBuildActionVolIncr(ByVal vol As Short, ByVal sources() As UShort, ByVal zones() As UShort) As Byte()
            Return VolumeAction(ActionType.VolumeIncrement, vol, sources, zones)
        End Function

        Public Shared Function fBuildActionMute(ByVal mute As Boolean, ByVal sources() As UShort, ByVal zones() As UShort) As Byte()
            If sources Is Nothing AndAlso zones Is Nothing Then Return Nothing
            Return Action(ActionType.Mute, {Flag(mute)}, Ids(sources), Ids(zones))
        End Function

        Public Shared Function fBuildActionUDPCmd(ByVal port As UShort, ByVal ip As String, ByVal command() As Byte) As Byte()
            Dim addr As Net.IPAddress = Nothing
            If command Is Nothing OrElse command.Length = 0 OrElse Not Net.IPAddress.TryParse(If(ip, ""), addr) Then Return Nothing
            Return Action(ActionType.UdpCommand, {CByte(port >> 8), CByte(port And &HFF)}, addr.GetAddressBytes, command)
        End Function

        Public Shared Function fBuildActionUDPCmd(ByVal port As UShort, ByVal ip As String, ByVal command As String) As Byte()
            Return fBuildActionUDPCmd(port, ip, Encoding.ASCII.GetBytes(If(command, "")))
        End Function

        Public Shared Function fBuildAction485Cmd(ByVal command() As Byte, ByVal useVA As Boolean) As Byte()
            If command Is Nothing OrElse command.Length = 0 Then Return Nothing
            Return Action(ActionType.Rs485Command, {Flag(useVA)}, command)
        End Function

        Public Shared Function fBuildAction485Cmd(ByVal command As String, ByVal useVA As Boolean) As Byte()
            Return fBuildAction485Cmd(Encoding.ASCII.GetBytes(If(command, "")), useVA)
        End Function

        Public Shared Function fBuildActionSetGPIO(ByVal value As Boolean, ByVal gpios() As UShort) As Byte()
            If gpios Is Nothing OrElse gpios.Length = 0 Then Return Nothing
            Return Action(ActionType.SetGpio, {Flag(value)}, Ids(gpios))
        End Function

        ''' <summary>Override outputs, 1-based (OV1..).</summary>
        Public Shared Function fBuildActionSetGPIO_Override(ByVal value As Boolean, ByVal ovs() As UShort) As Byte()
            If ovs Is Nothing OrElse ovs.Length = 0 Then Return Nothing
            Return Action(ActionType.SetOverride, {Flag(value)}, Ids(ovs))
        End Function

        ''' <summary>Plays an audio message (2-character id) a number of times; 0 = loop.</summary>
        Public Shared Function fBuildActionPlayMsg(ByVal msg As String, ByVal repetitions As UShort) As Byte()
            If msg Is Nothing OrElse msg.Length < 2 Then Return Nothing
            Return Action(ActionType.PlayMessage, Encoding.ASCII.GetBytes(msg.Substring(0, 2)), {CByte(repetitions >> 8), CByte(repetitions And &HFF)})
        End Function

        Public Shared Function fBuildActionDelay(ByVal h As Byte, ByVal m As Byte, ByVal s As Byte) As Byte()
            If m > 59 OrElse s > 59 Then Return Nothing
            Return Action(ActionType.Delay, {h, m, s})
        End Function

        Public Shared Function fBuildActionUndoChanges() As Byte()
            Return Action(ActionType.UndoChanges)
        End Function

        ''' <summary>Runs other actions, by their 1-based position.</summary>
        Public Shared Function fBuildActionExeOtherActions(ByVal actions() As UShort) As Byte()
            If actions Is Nothing OrElse actions.Length = 0 Then Return Nothing
            Return Action(ActionType.ExecuteActions, Ids(actions))
        End Function

        Public Shared Function fBuildActionEnterEMG() As Byte()
            Return Action(ActionType.EnterEmg)
        End Function

        Public Shared Function fBuildActionExitEMG() As Byte()
            Return Action(ActionType.ExitEmg)
        End Function

        Private Shared Function IdList(list() As UShort, what As String) As String
            If list.Length = 0 Then Return ""
            Return what & " " & AllOr(list)
        End Function

        ''' <summary>A list of zones or sources, where 0 stands for all of them.</summary>
        Private Shared Function AllOr(list() As UShort) As String
            If list.Contains(0US) Then Return "all"
            Return String.Join(",", list)
        End Function

        ''' <summary>An action in words; Nothing when its data can't be read.</summary>
        Public Shared Function fDecodeAction(ByVal a As sT_ACTION) As Object
            Dim d() As Byte = a.data
            If d Is Nothing OrElse d.Length < 1 Then Return Nothing
            Dim info As String = Nothing
            Try
                Dim pos As Integer = 1
                Select Case CType(d(0), ActionType)
                    Case ActionType.Route
                        Dim source As Integer = CInt(d(1)) << 8 Or d(2)
                        pos = 3
                        info = "Route source " & source & " to zones " & AllOr(ReadIds(d, pos))
                    Case ActionType.Volume, ActionType.VolumeIncrement, ActionType.Mute
                        Dim head As String
                        If d(0) = ActionType.Mute Then
                            head = If(d(1) = 1, "Mute", "Unmute")
                            pos = 2
                        Else
                            Dim vol As Short = CShort((CInt(d(1)) << 8 Or d(2)) - If(d(1) > 127, 65536, 0))
                            head = If(d(0) = ActionType.Volume, "Set volume " & vol & " dB", "Volume increment " & vol & " dB")
                            pos = 3
                        End If
                        Dim sources() As UShort = ReadIds(d, pos)
                        Dim zones() As UShort = ReadIds(d, pos)
                        info = head & ": " & String.Join("; ", {IdList(sources, "sources"), IdList(zones, "zones")}.Where(Function(s) s <> ""))
                    Case ActionType.UdpCommand
                        info = "UDP command to " & d(3) & "." & d(4) & "." & d(5) & "." & d(6) & ":" & (CInt(d(1)) << 8 Or d(2)) & ": " & Bytes(d, 7)
                    Case ActionType.Rs485Command
                        info = "RS485 " & If(d(1) = 1, "VA", "PA") & " command: " & Bytes(d, 2)
                    Case ActionType.SetGpio, ActionType.SetOverride
                        Dim value As Boolean = d(1) = 1
                        pos = 2
                        info = If(d(0) = ActionType.SetGpio, "Set GPIO ", "Set override OV") & String.Join(",", ReadIds(d, pos)) & If(value, " on", " off")
                    Case ActionType.PlayMessage
                        Dim reps As Integer = CInt(d(3)) << 8 Or d(4)
                        info = "Play message " & Encoding.ASCII.GetString(d, 1, 2) & If(reps = 0, " in loop", " " & reps & " times")
                    Case ActionType.Delay : info = "Delay " & d(1).ToString("00") & ":" & d(2).ToString("00") & ":" & d(3).ToString("00")
                    Case ActionType.UndoChanges : info = "Undo changes"
                    Case ActionType.ExecuteActions : info = "Execute actions " & String.Join(",", ReadIds(d, pos))
                    Case ActionType.EnterEmg : info = "Enter EMG status"
                    Case ActionType.ExitEmg : info = "Exit EMG status"
                End Select
            Catch ex As Exception
                info = Nothing
            End Try
            If info Is Nothing Then Return Nothing
            Return New DecodedItem With {.info = info}
        End Function

#End Region

#Region " Conditions "

        ''' <summary>
        ''' A compact condition: trigger codes (3 characters) joined by &amp; | ! and brackets, at most
        ''' 64 characters. With checkInstalled every code must be an installed trigger.
        ''' </summary>
        Public Function fCheckValidCondition(ByVal expr As String, ByVal checkInstalled As Boolean) As Boolean
            If String.IsNullOrEmpty(expr) OrElse expr.Length > 64 Then Return False
            Dim codes As HashSet(Of String) = Nothing
            If checkInstalled Then
                If Device Is Nothing Then Return False
                codes = New HashSet(Of String)(unit.Config.events.tInstalled.Select(Function(t) t.code))
            End If
            Dim pos As Integer = 0
            Return SimulatedUnit.ParseCondition(expr, pos, codes, Nothing) AndAlso pos = expr.Length
        End Function

#End Region

#Region " Event manager commands "

        Public Sub EventManagerActivateSubscription(ByVal seconds As Integer)
        End Sub

        Private Sub EventsChanged(what As String)
            unit.RecomputeEvents()
            unit.AddLog(what)
            unit.Changed(NEO_DATA_VERSIONS.EVENTS_VERSION)
        End Sub

        ''' <summary>
        ''' The event manager as the unit reports it: a list with nothing installed is Nothing (the
        ''' window then shows "No conditions available" and the like).
        ''' </summary>
        Private Shared Function ReportedEvents(e As sNEO240EN_EVENTS) As sNEO240EN_EVENTS
            If e.tInstalled IsNot Nothing AndAlso e.tInstalled.Length = 0 Then e.tInstalled = Nothing
            If e.cInstalled IsNot Nothing AndAlso e.cInstalled.Length = 0 Then e.cInstalled = Nothing
            If e.aInstalled IsNot Nothing AndAlso e.aInstalled.Length = 0 Then e.aInstalled = Nothing
            If e.eInstalled IsNot Nothing AndAlso e.eInstalled.Length = 0 Then e.eInstalled = Nothing
            Return e
        End Function

        Public Sub foSetAddTrigger(ByVal code As String, ByVal name As String, ByVal desc As String, ByVal data() As Byte)
            If Device Is Nothing OrElse code Is Nothing OrElse code.Length <> 3 OrElse data Is Nothing Then Return
            Dim installed As List(Of sT_TRIGGER) = unit.Config.events.tInstalled.ToList
            If installed.Count >= SimulatedUnit.MAX_EVENT_ITEMS Then Return
            ' A GPIO trigger's code is its input: adding one that is installed sets that trigger anew.
            Dim i As Integer = installed.FindIndex(Function(t) t.code = code)
            If i >= 0 AndAlso code(0) = "G"c Then
                installed(i) = New sT_TRIGGER With {.id = installed(i).id, .code = code, .name = If(name, ""), .desc = If(desc, ""), .data = data}
                unit.Config.events.tInstalled = installed.ToArray
                EventsChanged("Trigger " & code & " set")
                Return
            End If
            code = FreeCode(code, installed, 0)
            installed.Add(New sT_TRIGGER With {.id = SimulatedUnit.FreeId(installed.Select(Function(t) t.id)), .code = code, .name = If(name, ""), .desc = If(desc, ""), .data = data})
            unit.Config.events.tInstalled = installed.OrderBy(Function(t) t.id).ToArray
            EventsChanged("Trigger " & code & " added")
        End Sub

        ''' <summary>
        ''' The code a trigger gets: a GPIO keeps its own; other kinds are numbered by the unit, the
        ''' first number of the letter that no other trigger (but the one with that id) has.
        ''' </summary>
        Private Shared Function FreeCode(code As String, installed As IEnumerable(Of sT_TRIGGER), id As Byte) As String
            If code(0) = "G"c Then Return code
            Dim n As Integer = 1
            While installed.Any(Function(t) t.id <> id AndAlso t.code = code(0) & n.ToString("00"))
                n += 1
            End While
            Return code(0) & n.ToString("00")
        End Function

        Public Sub foSetEditTrigger(ByVal id As Byte, ByVal code As String, ByVal name As String, ByVal desc As String, ByVal data() As Byte)
            If Device Is Nothing OrElse data Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.tInstalled, Function(t) t.id = id)
            If i < 0 Then Return
            With unit.Config.events.tInstalled(i)
                ' A trigger keeps its code unless it changes kind (or GPIO); a GPIO in use elsewhere is refused.
                If code IsNot Nothing AndAlso code.Length = 3 AndAlso (code(0) <> .code(0) OrElse code(0) = "G"c) Then
                    If code(0) = "G"c AndAlso unit.Config.events.tInstalled.Any(Function(t) t.id <> id AndAlso t.code = code) Then Return
                    .code = FreeCode(code, unit.Config.events.tInstalled, id)
                End If
                .name = If(name, "")
                .desc = If(desc, "")
                .data = data
            End With
            EventsChanged("Trigger " & id & " edited")
        End Sub

        Public Sub foSetClearTrigger(ByVal code As String)
            If Device Is Nothing Then Return
            If Not unit.Config.events.tInstalled.Any(Function(t) t.code = code) Then Return
            unit.Config.events.tInstalled = unit.Config.events.tInstalled.Where(Function(t) t.code <> code).ToArray
            EventsChanged("Trigger " & code & " cleared")
        End Sub

        Public Sub foSetClearAllTriggers()
            If Device Is Nothing Then Return
            unit.Config.events.tInstalled = {}
            EventsChanged("All triggers cleared")
        End Sub

        Public Sub foSetAddCondition(ByVal expr As String, ByVal name As String, ByVal desc As String, ByVal enabled As Boolean)
            If Device Is Nothing OrElse Not fCheckValidCondition(expr, False) Then Return
            Dim installed As List(Of sT_CONDITION) = unit.Config.events.cInstalled.ToList
            If installed.Count >= SimulatedUnit.MAX_EVENT_ITEMS Then Return
            installed.Add(New sT_CONDITION With {.id = SimulatedUnit.FreeId(installed.Select(Function(c) c.id)), .expr = expr, .name = If(name, ""), .desc = If(desc, ""), .enabled = enabled})
            unit.Config.events.cInstalled = installed.OrderBy(Function(c) c.id).ToArray
            EventsChanged("Condition added: " & expr)
        End Sub

        Public Sub foSetEditCondition(ByVal id As Byte, ByVal expr As String, ByVal name As String, ByVal desc As String, ByVal enabled As Boolean)
            If Device Is Nothing OrElse Not fCheckValidCondition(expr, False) Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.cInstalled, Function(c) c.id = id)
            If i < 0 Then Return
            unit.Config.events.cInstalled(i) = New sT_CONDITION With {.id = id, .expr = expr, .name = If(name, ""), .desc = If(desc, ""), .enabled = enabled}
            EventsChanged("Condition " & id & " edited")
        End Sub

        Public Sub foSetClearCondition(ByVal id As Byte)
            If Device Is Nothing OrElse Not unit.Config.events.cInstalled.Any(Function(c) c.id = id) Then Return
            unit.Config.events.cInstalled = unit.Config.events.cInstalled.Where(Function(c) c.id <> id).ToArray
            EventsChanged("Condition " & id & " cleared")
        End Sub

        Public Sub foSetClearAllConditions()
            If Device Is Nothing Then Return
            unit.Config.events.cInstalled = {}
            EventsChanged("All conditions cleared")
        End Sub

        Public Sub foSetConditionEnable(ByVal enable As Boolean, ByVal id As Byte)
            If Device Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.cInstalled, Function(c) c.id = id)
            If i < 0 Then Return
            unit.Config.events.cInstalled(i).enabled = enable
            EventsChanged("Condition " & id & If(enable, " enabled", " disabled"))
        End Sub

        ''' <summary>Actions are numbered 1..N with no gaps (events refer to them by position).</summary>
        Public Sub foSetAddAction(ByVal data() As Byte, ByVal name As String, ByVal desc As String)
            If Device Is Nothing OrElse data Is Nothing OrElse data.Length = 0 Then Return
            Dim installed As List(Of sT_ACTION) = unit.Config.events.aInstalled.ToList
            If installed.Count >= SimulatedUnit.MAX_EVENT_ITEMS Then Return
            installed.Add(New sT_ACTION With {.id = CByte(installed.Count + 1), .data = data, .name = If(name, ""), .desc = If(desc, "")})
            unit.Config.events.aInstalled = installed.ToArray
            EventsChanged("Action " & installed.Count & " added")
        End Sub

        Public Sub foSetEditAction(ByVal id As Byte, ByVal data() As Byte, ByVal name As String, ByVal desc As String)
            If Device Is Nothing OrElse data Is Nothing OrElse data.Length = 0 Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.aInstalled, Function(a) a.id = id)
            If i < 0 Then Return
            unit.Config.events.aInstalled(i) = New sT_ACTION With {.id = id, .data = data, .name = If(name, ""), .desc = If(desc, "")}
            EventsChanged("Action " & id & " edited")
        End Sub

        ''' <summary>Clears an action; the later ones move up and the events follow them.</summary>
        Public Sub foSetClearAction(ByVal id As Byte)
            If Device Is Nothing OrElse Not unit.Config.events.aInstalled.Any(Function(a) a.id = id) Then Return
            Dim kept As List(Of sT_ACTION) = unit.Config.events.aInstalled.Where(Function(a) a.id <> id).ToList
            For i = 0 To kept.Count - 1
                Dim a As sT_ACTION = kept(i)
                a.id = CByte(i + 1)
                kept(i) = a
            Next
            unit.Config.events.aInstalled = kept.ToArray
            For a = 0 To kept.Count - 1
                Dim d() As Byte = kept(a).data
                If d(0) <> ActionType.ExecuteActions Then Continue For
                Dim pos As Integer = 1
                Dim others() As UShort = ReadIds(d, pos).Where(Function(n) n <> id).Select(Function(n) If(n > id, CUShort(n - 1), n)).ToArray
                unit.Config.events.aInstalled(a).data = Action(ActionType.ExecuteActions, Ids(others))
            Next
            For e = 0 To unit.Config.events.eInstalled.Length - 1
                unit.Config.events.eInstalled(e).actions = unit.Config.events.eInstalled(e).actions.Where(Function(a) a <> id).Select(Function(a) If(a > id, CByte(a - 1), a)).ToArray
            Next
            EventsChanged("Action " & id & " cleared")
        End Sub

        Public Sub foSetClearAllActions()
            If Device Is Nothing Then Return
            unit.Config.events.aInstalled = {}
            For e = 0 To unit.Config.events.eInstalled.Length - 1
                unit.Config.events.eInstalled(e).actions = {}
            Next
            EventsChanged("All actions cleared")
        End Sub

        Private Function NewEvent(id As Byte, prio As Byte, condIn As Byte, condOut As Byte, retType As Byte, partialEvent As Boolean, undoChanges As Boolean,
                                  evacSequence As Boolean, rememberTrigger As Boolean, repetitions As Byte, toMin As Byte, toSec As Byte,
                                  actions() As Byte, name As String, desc As String, enabled As Boolean) As sT_EVENT
            Return New sT_EVENT With {.id = id, .uiid = CUInt(Date.Now.Ticks And &HFFFFFFF), .prio = prio, .cond_in = condIn, .cond_out = condOut, .ret = retType,
                .partialEvent = partialEvent, .undoChanges = undoChanges, .evacSequence = evacSequence, .rememberTrig = rememberTrigger,
                .repetitions = repetitions, .to_min = toMin, .to_sec = toSec, .actions = If(actions, New Byte() {}), .name = If(name, ""), .desc = If(desc, ""),
                .enabled = enabled}
        End Function

        Private Function ValidEvent(condIn As Byte, retType As Byte, actions() As Byte) As Boolean
            If Not unit.Config.events.cInstalled.Any(Function(c) c.id = condIn) Then Return False
            If retType < 1 OrElse retType > 3 Then Return False
            Return actions Is Nothing OrElse actions.All(Function(a) a >= 1 AndAlso a <= unit.Config.events.aInstalled.Length)
        End Function

        Public Sub foSetAddEvent(ByVal prio As Byte, ByVal condIn As Byte, ByVal condOut As Byte, ByVal retType As Byte, ByVal partialEvent As Boolean,
                                 ByVal undoChanges As Boolean, ByVal evacSequence As Boolean, ByVal rememberTrigger As Boolean, ByVal repetitions As Byte,
                                 ByVal toMin As Byte, ByVal toSec As Byte, ByVal actions() As Byte, ByVal name As String, ByVal desc As String, ByVal enabled As Boolean)
            If Device Is Nothing OrElse Not ValidEvent(condIn, retType, actions) Then Return
            Dim installed As List(Of sT_EVENT) = unit.Config.events.eInstalled.ToList
            If installed.Count >= SimulatedUnit.MAX_EVENT_ITEMS Then Return
            Dim id As Byte = SimulatedUnit.FreeId(installed.Select(Function(e) e.id))
            installed.Add(NewEvent(id, prio, condIn, condOut, retType, partialEvent, undoChanges, evacSequence, rememberTrigger, repetitions, toMin, toSec, actions, name, desc, enabled))
            unit.Config.events.eInstalled = installed.OrderBy(Function(e) e.id).ToArray
            EventsChanged("Event " & id & " added")
        End Sub

        Public Sub foSetEditEvent(ByVal id As Byte, ByVal prio As Byte, ByVal condIn As Byte, ByVal condOut As Byte, ByVal retType As Byte, ByVal partialEvent As Boolean,
                                  ByVal undoChanges As Boolean, ByVal evacSequence As Boolean, ByVal rememberTrigger As Boolean, ByVal repetitions As Byte,
                                  ByVal toMin As Byte, ByVal toSec As Byte, ByVal actions() As Byte, ByVal name As String, ByVal desc As String, ByVal enabled As Boolean)
            If Device Is Nothing OrElse Not ValidEvent(condIn, retType, actions) Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.eInstalled, Function(e) e.id = id)
            If i < 0 Then Return
            Dim old As sT_EVENT = unit.Config.events.eInstalled(i)
            unit.Config.events.eInstalled(i) = NewEvent(id, prio, condIn, condOut, retType, partialEvent, undoChanges, evacSequence, rememberTrigger, repetitions, toMin, toSec, actions, name, desc, enabled)
            unit.Config.events.eInstalled(i).uiid = old.uiid
            unit.Config.events.eInstalled(i).lastExecution = old.lastExecution
            EventsChanged("Event " & id & " edited")
        End Sub

        Public Sub foSetClearEvent(ByVal id As Byte)
            If Device Is Nothing OrElse Not unit.Config.events.eInstalled.Any(Function(e) e.id = id) Then Return
            unit.StopEvent(id)
            unit.Config.events.eInstalled = unit.Config.events.eInstalled.Where(Function(e) e.id <> id).ToArray
            EventsChanged("Event " & id & " cleared")
        End Sub

        Public Sub foSetClearAllEvents()
            If Device Is Nothing Then Return
            For Each e In unit.Config.events.eInstalled
                unit.StopEvent(e.id)
            Next
            unit.Config.events.eInstalled = {}
            EventsChanged("All events cleared")
        End Sub

        Public Sub foSetEventEnable(ByVal enable As Boolean, ByVal id As Byte)
            If Device Is Nothing Then Return
            Dim i As Integer = Array.FindIndex(unit.Config.events.eInstalled, Function(e) e.id = id)
            If i < 0 Then Return
            unit.Config.events.eInstalled(i).enabled = enable
            EventsChanged("Event " & id & If(enable, " enabled", " disabled"))
        End Sub

        ''' <summary>Runs an enabled event's actions on the unit.</summary>
        Public Sub foSetEventLaunch(ByVal id As Byte)
            If Device Is Nothing Then Return
            If unit.LaunchEvent(id) Then EventsChanged("Event " & id & " launched")
        End Sub

        ''' <summary>Stops a running event; its changes are undone when the event says so.</summary>
        Public Sub foSetEventKill(ByVal id As Byte)
            If Device Is Nothing Then Return
            If unit.StopEvent(id) Then EventsChanged("Event " & id & " stopped")
        End Sub

        Public Sub foSetEventsFactoryReset()
            If Device Is Nothing Then Return
            For Each e In unit.Config.events.eInstalled
                unit.StopEvent(e.id)
            Next
            unit.FactoryEvents()
            EventsChanged("Events factory reset")
        End Sub

#End Region

#Region " Export and import "

        Private Const EVENTS_HEADER As String = "# NEO event configuration, stand-in format: one item a line, kind then tab-separated fields, data in hex"

        Private Shared Function Hex(data() As Byte) As String
            Return String.Concat(If(data, New Byte() {}).Select(Function(b) b.ToString("X2")))
        End Function

        Private Shared Function FromHex(text As String) As Byte()
            Return Enumerable.Range(0, text.Length \ 2).Select(Function(i) Convert.ToByte(text.Substring(2 * i, 2), 16)).ToArray
        End Function

        Private Shared Function Field(s As String) As String
            Return If(s, "").Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        ''' <summary>Writes an event configuration; "state" is NEO_RESULT_OK when it was written.</summary>
        Public Function fEncodeEventManager(ByVal events As sNEO240EN_EVENTS, ByVal path As String) As Collection
            Dim result As New Collection
            Try
                Dim lines As New List(Of String) From {EVENTS_HEADER}
                For Each t In If(events.tInstalled, {})
                    lines.Add(String.Join(vbTab, "T", t.id, t.code, Field(t.name), Field(t.desc), Hex(t.data)))
                Next
                For Each c In If(events.cInstalled, {})
                    lines.Add(String.Join(vbTab, "C", c.id, c.expr, Field(c.name), Field(c.desc), Flag(c.enabled)))
                Next
                For Each a In If(events.aInstalled, {})
                    lines.Add(String.Join(vbTab, "A", a.id, Field(a.name), Field(a.desc), Hex(a.data)))
                Next
                For Each e In If(events.eInstalled, {})
                    lines.Add(String.Join(vbTab, "E", e.id, e.prio, e.cond_in, e.cond_out, e.ret, Flag(e.partialEvent), Flag(e.undoChanges), Flag(e.evacSequence),
                                          Flag(e.rememberTrig), e.repetitions, e.to_min, e.to_sec, Hex(e.actions), Field(e.name), Field(e.desc), Flag(e.enabled), e.uiid))
                Next
                File.WriteAllLines(path, lines)
                result.Add(NEO_RESULT.NEO_RESULT_OK, "state")
            Catch ex As Exception
                result.Add(NEO_RESULT.RESULT_ERROR, "state")
            End Try
            Return result
        End Function

        Public Sub foExportEventConfiguration(ByVal path As String)
            If Device Is Nothing Then Return
            fEncodeEventManager(unit.Config.events, path)
        End Sub

        ''' <summary>True when the file is an event configuration that can be read back.</summary>
        Public Function CheckValidExportedEventsFile(ByVal path As String) As Boolean
            Return ReadEventsFile(path) IsNot Nothing
        End Function

        Private Shared Function ReadEventsFile(path As String) As sNEO240EN_EVENTS?
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return Nothing
            Dim lines() As String = File.ReadAllLines(path)
            If lines.Length = 0 OrElse lines(0) <> EVENTS_HEADER Then Return Nothing
            Dim t As New List(Of sT_TRIGGER), c As New List(Of sT_CONDITION), a As New List(Of sT_ACTION), e As New List(Of sT_EVENT)
            Try
                For Each line In lines.Skip(1)
                    Dim f() As String = line.Split(ControlChars.Tab)
                    Select Case f(0)
                        Case "T" : t.Add(New sT_TRIGGER With {.id = CByte(f(1)), .code = f(2), .name = f(3), .desc = f(4), .data = FromHex(f(5))})
                        Case "C" : c.Add(New sT_CONDITION With {.id = CByte(f(1)), .expr = f(2), .name = f(3), .desc = f(4), .enabled = f(5) = "1"})
                        Case "A" : a.Add(New sT_ACTION With {.id = CByte(f(1)), .name = f(2), .desc = f(3), .data = FromHex(f(4))})
                        Case "E"
                            e.Add(New sT_EVENT With {.id = CByte(f(1)), .prio = CByte(f(2)), .cond_in = CByte(f(3)), .cond_out = CByte(f(4)), .ret = CByte(f(5)),
                                .partialEvent = f(6) = "1", .undoChanges = f(7) = "1", .evacSequence = f(8) = "1", .rememberTrig = f(9) = "1",
                                .repetitions = CByte(f(10)), .to_min = CByte(f(11)), .to_sec = CByte(f(12)), .actions = FromHex(f(13)), .name = f(14), .desc = f(15),
                                .enabled = f(16) = "1", .uiid = CUInt(f(17))})
                        Case Else : Return Nothing
                    End Select
                Next
            Catch ex As Exception
                Return Nothing
            End Try
            Return New sNEO240EN_EVENTS With {.tInstalled = t.ToArray, .cInstalled = c.ToArray, .aInstalled = a.ToArray, .eInstalled = e.ToArray}
        End Function

        Public Sub foImportEventConfiguration(ByVal path As String)
            If Device Is Nothing Then Return
            Dim read As sNEO240EN_EVENTS? = ReadEventsFile(path)
            If read Is Nothing Then Return
            For Each e In unit.Config.events.eInstalled
                unit.StopEvent(e.id)
            Next
            unit.Config.events = read.Value
            EventsChanged("Event configuration imported")
        End Sub

#End Region

    End Class

    Partial Friend Class SimulatedUnit

        Public Const MAX_EVENT_ITEMS As Integer = 99

        ''' <summary>What a running event changed, to be undone when it stops.</summary>
        Private ReadOnly eventUndo As New Dictionary(Of Byte, NEO240EN.sNEO240EN_ZM)

        Friend Sub FactoryEvents()
            Config.events = New NEO240EN.sNEO240EN_EVENTS With {
                .tInstalled = {}, .cInstalled = {}, .aInstalled = {}, .eInstalled = {}, .eInExecution = {}}
            eventUndo.Clear()
            RecomputeEvents()
        End Sub

        Public Shared Function FreeId(used As IEnumerable(Of Byte)) As Byte
            Dim id As Byte = 1
            While used.Contains(id)
                id += CByte(1)
            End While
            Return id
        End Function

        ''' <summary>
        ''' Parses "code", "!x", "(x)" and "x &amp; y", "x | y"; with codes given, every code must be
        ''' one of them. With active given, also evaluates the expression.
        ''' </summary>
        Public Shared Function ParseCondition(expr As String, ByRef pos As Integer, codes As HashSet(Of String), active As HashSet(Of String), Optional ByRef value As Boolean = False) As Boolean
            If Not ParseTerm(expr, pos, codes, active, value) Then Return False
            While pos < expr.Length AndAlso (expr(pos) = "&"c OrElse expr(pos) = "|"c)
                Dim op As Char = expr(pos)
                pos += 1
                Dim right As Boolean
                If Not ParseTerm(expr, pos, codes, active, right) Then Return False
                value = If(op = "&"c, value And right, value Or right)
            End While
            Return True
        End Function

        Private Shared Function ParseTerm(expr As String, ByRef pos As Integer, codes As HashSet(Of String), active As HashSet(Of String), ByRef value As Boolean) As Boolean
            If pos >= expr.Length Then Return False
            Select Case expr(pos)
                Case "!"c
                    pos += 1
                    If Not ParseTerm(expr, pos, codes, active, value) Then Return False
                    value = Not value
                    Return True
                Case "("c
                    pos += 1
                    If Not ParseCondition(expr, pos, codes, active, value) Then Return False
                    If pos >= expr.Length OrElse expr(pos) <> ")"c Then Return False
                    pos += 1
                    Return True
                Case Else
                    If pos + 3 > expr.Length Then Return False
                    Dim code As String = expr.Substring(pos, 3)
                    If Not Char.IsLetter(code(0)) OrElse Not Char.IsLetterOrDigit(code(1)) OrElse Not Char.IsLetterOrDigit(code(2)) Then Return False
                    If codes IsNot Nothing AndAlso Not codes.Contains(code) Then Return False
                    value = active IsNot Nothing AndAlso active.Contains(code)
                    pos += 3
                    Return True
            End Select
        End Function

        ''' <summary>
        ''' The counts, what is in use and what is active. In use: a trigger that a condition names,
        ''' a condition that an event or a condition trigger names, an action that an event or another
        ''' action runs, an event that an event trigger names. Active: GPIO, system and event triggers
        ''' follow the unit's state, a condition trigger its condition; a condition is active when its
        ''' expression holds, an event when it is enabled and its condition is active.
        ''' </summary>
        Public Sub RecomputeEvents()
            With Config.events
                If .tInstalled Is Nothing Then Return
                Dim activeCodes As New HashSet(Of String)
                For Each t In .tInstalled
                    If TriggerActive(t) Then activeCodes.Add(t.code)
                Next
                Dim cActive As New List(Of Byte)
                For pass = 1 To 2
                    cActive.Clear()
                    For Each c In .cInstalled
                        Dim pos As Integer = 0, v As Boolean
                        If c.enabled AndAlso ParseCondition(c.expr, pos, Nothing, activeCodes, v) AndAlso v Then cActive.Add(c.id)
                    Next
                    For Each t In .tInstalled.Where(Function(x) x.code(0) = "C"c AndAlso x.data.Length > 1 AndAlso cActive.Contains(x.data(1)))
                        activeCodes.Add(t.code)
                    Next
                Next
                Dim triggers() As NEO240EN.sT_TRIGGER = .tInstalled
                Dim conditions() As NEO240EN.sT_CONDITION = .cInstalled
                Dim actions() As NEO240EN.sT_ACTION = .aInstalled
                Dim events() As NEO240EN.sT_EVENT = .eInstalled
                Dim names As Func(Of Char, Byte, Boolean) = Function(k, id) triggers.Any(Function(t) t.code(0) = k AndAlso t.data.Length > 1 AndAlso t.data(1) = id)
                For i = 0 To .tInstalled.Length - 1
                    Dim code As String = .tInstalled(i).code
                    .tInstalled(i).in_use = conditions.Any(Function(c) c.expr.Contains(code))
                Next
                For i = 0 To .cInstalled.Length - 1
                    Dim id As Byte = .cInstalled(i).id
                    .cInstalled(i).in_use = events.Any(Function(e) e.cond_in = id OrElse e.cond_out = id) OrElse names("C"c, id)
                Next
                For i = 0 To .aInstalled.Length - 1
                    Dim id As Byte = .aInstalled(i).id
                    .aInstalled(i).in_use = events.Any(Function(e) e.actions.Contains(id)) OrElse actions.Any(Function(a) RunsAction(a, id))
                Next
                For i = 0 To .eInstalled.Length - 1
                    .eInstalled(i).in_use = names("E"c, .eInstalled(i).id)
                Next
                .tCount = .tInstalled.Length
                .cCount = .cInstalled.Length
                .aCount = .aInstalled.Length
                .eCount = .eInstalled.Length
                .evacCount = .eInstalled.Count(Function(e) e.evacSequence)
                .tActive = activeCodes.ToArray
                .cActive = cActive.ToArray
                .eActive = .eInstalled.Where(Function(e) e.enabled AndAlso cActive.Contains(e.cond_in)).Select(Function(e) e.id).ToArray
                If .eInExecution Is Nothing Then .eInExecution = {}
            End With
        End Sub

        ''' <summary>True when the action runs other actions, that one among them.</summary>
        Private Shared Function RunsAction(a As NEO240EN.sT_ACTION, id As Byte) As Boolean
            If a.data Is Nothing OrElse a.data.Length < 2 OrElse a.data(0) <> 12 Then Return False
            Dim pos As Integer = 1
            Return NEO240EN.ReadIdsOf(a.data, pos).Contains(id)
        End Function

        Private Function TriggerActive(t As NEO240EN.sT_TRIGGER) As Boolean
            If t.data Is Nothing OrElse t.data.Length < 2 Then Return False
            Select Case ChrW(t.data(0))
                Case "G"c
                    Return t.data(2) = 0 AndAlso GpioInputActive(t.data(1))
                Case "S"c
                    Dim isOn As Boolean
                    Select Case t.data(1)
                        Case 1 : isOn = Config.systemStatus.EMG_Active AndAlso Config.systemStatus.EMG_Source_ALERT
                        Case 2 : isOn = Config.systemStatus.EMG_Active
                        Case 3 : isOn = Config.systemStatus.FLT_Active
                        Case 4 : isOn = Config.systemStatus.DIS_Active
                    End Select
                    Return If(t.data(2) = 4, Not isOn, t.data(2) = 3 AndAlso isOn)
                Case "E"c
                    Return Config.events.eInExecution IsNot Nothing AndAlso Config.events.eInExecution.Contains(t.data(1))
                Case Else
                    Return False
            End Select
        End Function

        Public Function LaunchEvent(id As Byte) As Boolean
            Dim i As Integer = Array.FindIndex(Config.events.eInstalled, Function(e) e.id = id)
            If i < 0 OrElse Not Config.events.eInstalled(i).enabled OrElse Config.events.eInExecution.Contains(id) Then Return False
            eventUndo(id) = CopyZm(Config.zm)
            Config.events.eInstalled(i).lastExecution = Date.Now
            Config.events.eInExecution = Config.events.eInExecution.Concat({id}).ToArray
            Dim running As New HashSet(Of Integer)
            For Each a In Config.events.eInstalled(i).actions
                RunAction(a, id, running)
            Next
            RecomputeZones()
            Changed(NEO240EN.NEO_DATA_VERSIONS.GroupsData, NEO240EN.NEO_DATA_VERSIONS.SoundData)
            Return True
        End Function

        Public Function StopEvent(id As Byte) As Boolean
            If Config.events.eInExecution Is Nothing OrElse Not Config.events.eInExecution.Contains(id) Then Return False
            Config.events.eInExecution = Config.events.eInExecution.Where(Function(e) e <> id).ToArray
            Dim ev As NEO240EN.sT_EVENT = Config.events.eInstalled.FirstOrDefault(Function(e) e.id = id)
            If ev.undoChanges AndAlso eventUndo.ContainsKey(id) Then UndoEvent(id)
            eventUndo.Remove(id)
            Return True
        End Function

        Private Sub UndoEvent(id As Byte)
            Config.zm = CopyZm(eventUndo(id))
            RecomputeZones()
            Changed(NEO240EN.NEO_DATA_VERSIONS.GroupsData, NEO240EN.NEO_DATA_VERSIONS.SoundData)
        End Sub

        Private Shared Function CopyZm(zm As NEO240EN.sNEO240EN_ZM) As NEO240EN.sNEO240EN_ZM
            Dim c As NEO240EN.sNEO240EN_ZM = zm
            c.sources = CType(zm.sources.Clone, NEO240EN.sT_SOURCE_STATUS())
            c.sources_cn = CType(zm.sources_cn.Clone, NEO240EN.sT_SOURCE_CN_STATUS())
            c.outputs = CType(zm.outputs.Clone, NEO240EN.sT_OUTPUT_STATUS())
            c.zones = CType(zm.zones.Clone, NEO240EN.sT_ZONE_STATUS())
            Return c
        End Function

        ''' <summary>Applies one action (by its 1-based position) to the unit's state; running holds the
        ''' actions that run it, so none runs itself.</summary>
        Private Sub RunAction(position As Integer, eventId As Byte, running As HashSet(Of Integer))
            If position < 1 OrElse position > Config.events.aInstalled.Length OrElse running.Contains(position) Then Return
            Dim d() As Byte = Config.events.aInstalled(position - 1).data
            Dim info As Object = NEO240EN.fDecodeAction(Config.events.aInstalled(position - 1))
            If info Is Nothing Then Return
            running.Add(position)
            AddLog("Event " & eventId & ": " & CType(info, NEO240EN.DecodedItem).info)
            Dim pos As Integer
            Select Case d(0)
                Case 1 ' route
                    Dim source As UShort = CUShort(CInt(d(1)) << 8 Or d(2))
                    pos = 3
                    For Each z In ZoneTargets(d, pos)
                        Config.zm.zones(z).source = source
                        Config.zm.zones(z).eventId = eventId
                    Next
                Case 2, 3, 4 ' volume, increment, mute
                    Dim vol As Integer = 0
                    If d(0) = 4 Then
                        pos = 2
                    Else
                        vol = (CInt(d(1)) << 8 Or d(2)) - If(d(1) > 127, 65536, 0)
                        pos = 3
                    End If
                    Dim sources() As UShort = NEO240EN.ReadIdsOf(d, pos)
                    For s = 0 To Config.zm.sources.Length - 1
                        If Not sources.Contains(Config.zm.sources(s).id) AndAlso Not sources.Contains(0US) Then Continue For
                        If d(0) = 4 Then Config.zm.sources(s).mute = d(1) = 1 Else Config.zm.sources(s).gain = Gain(If(d(0) = 2, 0, Config.zm.sources(s).gain) + vol)
                    Next
                    For Each z In ZoneTargets(d, pos)
                        If d(0) = 4 Then Config.zm.zones(z).mute = d(1) = 1 Else Config.zm.zones(z).gain = Gain(If(d(0) = 2, 0, Config.zm.zones(z).gain) + vol)
                    Next
                Case 7, 8 ' GPIO / override outputs
                    pos = 2
                    For Each n In NEO240EN.ReadIdsOf(d, pos)
                        SetGpioOutput(d(0) = 8, n, d(1) = 1)
                    Next
                Case 9 ' play message
                    Config.systemStatus.Record_Playing = True
                Case 12 ' other actions
                    pos = 1
                    For Each n In NEO240EN.ReadIdsOf(d, pos)
                        RunAction(n, eventId, running)
                    Next
                Case 13 : SetEmergency(True, "event " & eventId)
                Case 14 : SetEmergency(False, "event " & eventId)
                Case 11 ' undo changes
                    If eventUndo.ContainsKey(eventId) Then Config.zm = CopyZm(eventUndo(eventId))
            End Select
            running.Remove(position)
        End Sub

        Private Shared Function Gain(v As Integer) As SByte
            Return CSByte(Math.Max(-100, Math.Min(12, v)))
        End Function

        ''' <summary>The zone indexes a list of zone ids names; 0 names them all.</summary>
        Private Function ZoneTargets(d() As Byte, ByRef pos As Integer) As IEnumerable(Of Integer)
            Dim ids() As UShort = NEO240EN.ReadIdsOf(d, pos)
            If ids.Contains(0US) Then Return Enumerable.Range(0, Config.zm.zones.Length).ToList
            Return ids.Select(Function(id) ZoneIndex(id)).Where(Function(i) i >= 0).ToList
        End Function

    End Class

    Partial Public Class NEO240EN
        Friend Shared Function ReadIdsOf(d() As Byte, ByRef pos As Integer) As UShort()
            Return ReadIds(d, pos)
        End Function
    End Class

End Namespace
