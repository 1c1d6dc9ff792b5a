' A form that drives a networked zone device: it opens the device connection, shows one grid row
' per zone and sends volume, mute and routing commands from user actions. Device events only
' enqueue zone or emergency changes, and a second timer drains that queue into grid and log
' updates. Timer1 polls link and status flags, repopulates all zones when flagged and refreshes
' the per-row meter column. The Automatico flag is raised whenever code writes into the grid, so
' grid event handlers do not send those writes back to the device.
Imports MELDAREL.Device

Partial Public Class formSimeEmulation


    Private WithEvents myNeo As NEO240EN

    Dim parentLoc As Point

    Public Sub New(ByVal ip As String, ByVal loc As Point)
        InitializeComponent()
        ' The connection is opened before any timer starts, so the first ticks already see a
        ' device object; need2UpdateAllZones makes Timer1 fill the grid once the device reports
        ' OnDate.
        neoDeviceIp = ip
        parentLoc = loc
        qEvents = New Queue(Of EventOccurredInfo)
        myNeo = New NEO240EN
        myNeo.foConnect(neoDeviceIp, 60000, False)
        ' The queue-draining timer copies Timer1's interval and is owned by components, so it is
        ' disposed with the form's other components.
        eventProcessingTimer = New Timer(components) With {.Interval = Timer1.Interval}
        AddHandler eventProcessingTimer.Tick, Sub(sender As Object, e As EventArgs) EventProcessingTask()
        eventProcessingTimer.Start()
        need2UpdateAllZones = True
        Iniciado = True
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' Places the form 20 pixels right and 40 pixels below the location passed in by the
        ' caller.
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        BringToFront()
    End Sub

    ''' <summary>
    ''' Closes the device link before closing the form; every handler checks for a Nothing myNeo
    ''' afterwards, so late clicks or ticks do nothing.
    ''' </summary>
    Public Overloads Sub Dispose()
        If Not myNeo Is Nothing Then
            myNeo.pClose()
            myNeo = Nothing
        End If
        Close()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Dispose()
    End Sub

    Private Sub form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Iniciado gates all handlers until construction finishes; Automatico marks grid writes made
    ''' by code rather than by the user.
    ''' </summary>
    Dim Iniciado As Boolean
    Dim Automatico As Boolean
    Dim neoDeviceIp As String

    Private Sub dgZones_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgZones.CellValueChanged
        ' Skipped while Automatico is set, so SetValues and the step buttons do not echo values
        ' back to the device.
        If Not Iniciado Or Automatico Then
            Exit Sub
        End If

        If myNeo Is Nothing OrElse Not myNeo.Connected Then
            Exit Sub
        End If

        If e.ColumnIndex = 1 Then
            Dim zone As UShort = CUShort(Me.dgZones.Rows(e.RowIndex).Cells(0).Value)
            Dim level As Integer = CInt(Me.dgZones.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            ' Only levels from -100 to 0 are sent: typing -20 sends -20 to the zone in column 0,
            ' while 5 or -120 is ignored and stays in the cell.
            If level >= -100 And level <= 0 Then
                myNeo.foSetZoneVolume(zone, CSByte(level), False)
                ' Recording the send time holds back queued device events for 500 ms in
                ' EventProcessingTask.
                lastVolumeSent = System.DateTime.Now
            End If
        End If
    End Sub

    Private Sub dgZones_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgZones.CellContentClick
        If Not Iniciado Or Automatico Then
            Exit Sub
        End If
        If myNeo Is Nothing OrElse Not myNeo.Connected Then
            Exit Sub
        End If

        If e.ColumnIndex = 2 Then
            Dim zone As UShort = CUShort(Me.dgZones.Rows(e.RowIndex).Cells(0).Value)
            ' The click fires before the checkbox value commits, so the cell still holds the old
            ' state and Not gives the requested one; it is then written back by hand.
            Dim mute As Boolean = CBool(Not Me.dgZones.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            myNeo.foSetZoneMute(zone, mute, False)
            ' Asks Timer1 to reread every zone on its next tick, so the grid reflects the device's
            ' state after the mute.
            need2UpdateAllZones = True
            Me.dgZones.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = mute
        End If
    End Sub


    Private Sub btnRouteSource_Click(sender As Object, e As EventArgs) Handles btnRouteSimeSource.Click, btnRouteNeoSource.Click
        If Not Iniciado Or Automatico Then
            Exit Sub
        End If
        If myNeo Is Nothing OrElse Not myNeo.Connected Then
            Exit Sub
        End If
        If Me.dgZones.Rows.Count <= 0 Then
            Exit Sub
        End If
        If Me.dgZones.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        ' Every selected row contributes its column-0 zone number, so one command routes the
        ' source to all of them.
        Dim routeIntElements(Me.dgZones.SelectedRows.Count - 1) As UShort
        For i As Integer = 0 To Me.dgZones.SelectedRows.Count - 1
            routeIntElements(i) = CUShort(Me.dgZones.SelectedRows(i).Cells(0).Value)
        Next

        Dim simeId As UShort
        Dim FromNeoSource As Boolean
        ' Both buttons share this handler: the sender chooses which numeric box gives the source
        ' id and sets FromNeoSource accordingly.
        If sender.Equals(btnRouteSimeSource) Then
            simeId = Convert.ToUInt16(numSimeId.Value)
            FromNeoSource = False
        Else
            simeId = Convert.ToUInt16(numNeoSource.Value)
            FromNeoSource = True
        End If

        myNeo.foSetZoneRouteFromSime(FromNeoSource, _
                                      simeId, _
                                      Convert.ToUInt16(numSourceBundle.Value), _
                                      Convert.ToByte(numSourceChannel.Value), _
                                      CType(CByte(ComboBoxPrio.SelectedIndex), NEO240EN.ZM_SOURCE_PRIO_LEVELS), _
                                      checkPermanent.Checked, _
                                     routeIntElements, _
                                     False)
    End Sub


    Private Sub btnUnroute_Click(sender As Object, e As EventArgs) Handles btnUnroute.Click
        If Not Iniciado Or Automatico Then
            Exit Sub
        End If
        If myNeo Is Nothing OrElse Not myNeo.Connected Then
            Exit Sub
        End If
        If Me.dgZones.Rows.Count <= 0 Then
            Exit Sub
        End If
        If Me.dgZones.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        Dim zones(Me.dgZones.SelectedRows.Count - 1) As UShort
        For i As Integer = 0 To Me.dgZones.SelectedRows.Count - 1
            zones(i) = CUShort(Me.dgZones.SelectedRows(i).Cells(0).Value)
        Next

        myNeo.foClearZoneRouteFromSime(zones)

    End Sub

    Private Sub btn1dBUpDown_Click(sender As Object, e As EventArgs) Handles btn1dBUp.Click, btn1dBDown.Click
        If Not Iniciado Or Automatico Then
            Exit Sub
        End If
        If myNeo Is Nothing OrElse Not myNeo.Connected Then
            Exit Sub
        End If
        If Me.dgZones.Rows.Count <= 0 Then
            Exit Sub
        End If
        If Me.dgZones.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        ' Zones and levels are parallel arrays filled in selection order, then sent in one batched
        ' volume call.
        Dim zones(Me.dgZones.SelectedRows.Count - 1) As UShort
        Dim levels(Me.dgZones.SelectedRows.Count - 1) As SByte
        Dim i As UShort = 0
        Dim dir As SByte = CSByte(If(sender.Equals(btn1dBUp), 1, -1))
        ' Held across the loop so that writing each new level into column 1 does not also send a
        ' per-row volume command through CellValueChanged.
        Automatico = True
        For Each row In Me.dgZones.SelectedRows
            zones(i) = CUShort(row.Cells(0).Value)
            ' Adds the ±1 step and clamps to the SByte range before converting, then to -100..0:
            ' -100 stepped down gives -101 and is set to -100, and 0 stepped up gives 1 and is set
            ' to 0.
            levels(i) = CSByte(Math.Max(SByte.MinValue, Math.Min(SByte.MaxValue, CInt(row.Cells(1).Value) + dir)))
            If levels(i) < -100 Then
                levels(i) = -100
            End If
            If levels(i) > 0 Then
                levels(i) = 0
            End If
            row.Cells(1).Value = levels(i)
            i += 1US
        Next
        Automatico = False
        myNeo.foSetZoneVolume(zones, levels, False)
        lastVolumeSent = System.DateTime.Now
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        If Not Iniciado Then
            Exit Sub
        End If
        If Me.dgZones.RowCount <= 0 Then
            Exit Sub
        End If
        Me.dgZones.SelectAll()
    End Sub

    Dim eventProcessingTimer As Timer

    Private qEvents As Queue(Of EventOccurredInfo)
    Private need2UpdateAllZones As Boolean

    Private Enum EventTypes As Byte
        EMG_CHANGED
        ZONE_CHANGED
    End Enum

    Private lastVolumeSent As DateTime

    Private Structure EventOccurredInfo
        Dim evCode As EventTypes
        Dim active As Boolean
        Dim zoneId As UShort
    End Structure

    Private Sub EventProcessingTask()
        ' Any runtime error jumps to the label that clears ccflg, so one failure does not block
        ' every later cycle; events still queued stay for the next tick.
        On Error GoTo CheckNextCycle
        ' Static flag keeps a tick that fires while a previous drain is still running from
        ' processing the same queue.
        Static ccflg As Boolean = False
        If Not Iniciado Then Exit Sub
        If ccflg Then
            Exit Sub
        End If
        If qEvents.Count <= 0 Then
            Exit Sub
        End If
        ccflg = True
        ' While a volume was sent less than 500 ms ago the queue is left untouched: a send at t
        ' means a tick at t+300 ms waits, and one at t+600 ms drains everything.
        If (DateTime.Now - lastVolumeSent).TotalMilliseconds < 500 Then
            GoTo CheckNextCycle
        End If

        While qEvents.Count > 0
            Dim ev As EventOccurredInfo = qEvents.Dequeue
            Select Case ev.evCode
                Case EventTypes.EMG_CHANGED
                    UpdateEmgStatus(ev.active)
                    If ev.active Then
                        AddLog("EMG Status Activated")
                    Else
                        AddLog("EMG Status Deactivated")
                    End If

                ' Routing and gain changes both land here and reread the whole row from the
                ' device, so several events for one zone simply refresh it several times.
                Case EventTypes.ZONE_CHANGED
                    UpdateZoneInfo(ev.zoneId)
                    AddLog("Configuration changed on zone " & ev.zoneId.ToString)

            End Select
        End While


CheckNextCycle:
        ccflg = False
    End Sub

    Private Sub EmergencyStatusChanged(senderIp As String, active As Boolean) Handles myNeo.evEMGStatusChanged
        Dim ev As New EventOccurredInfo With {.evCode = EventTypes.EMG_CHANGED, .active = active}
        qEvents.Enqueue(ev)
    End Sub

    ''' <summary>
    ''' Only the zone ids are used; the source arrays are ignored because UpdateZoneInfo rereads
    ''' source and route from the device.
    ''' </summary>
    Private Sub ZoneRoutingChanged(senderIp As String, zoneId() As UShort, neoSources() As Byte, zonesRoutingChangedSimeSources() As UShort) Handles myNeo.evSimeZoneRoutingChanged
        If zoneId Is Nothing Then
            Return
        End If

        For Each zone As UShort In zoneId
            Dim ev As New EventOccurredInfo With {.evCode = EventTypes.ZONE_CHANGED, .zoneId = zone}
            qEvents.Enqueue(ev)
        Next
    End Sub

    Private Sub ZoneGainChanged(senderIp As String, zoneId() As UShort, zoneGain() As SByte) Handles myNeo.evSimeZoneGainChanged
        If zoneId Is Nothing Then
            Return
        End If

        For Each zone As UShort In zoneId
            Dim ev As New EventOccurredInfo With {.evCode = EventTypes.ZONE_CHANGED, .zoneId = zone}
            qEvents.Enqueue(ev)
        Next

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo EndTimer
        Dim zvol As SByte
        ' Without a device object or link, all status labels turn grey and a full zone refresh is
        ' requested, so the grid is rebuilt once the link returns.
        If Not Iniciado Or myNeo Is Nothing Then
            LabelLINK.ForeColor = Color.DarkGray
            LabelEMG.ForeColor = Color.DarkGray
            LabelFLT.ForeColor = Color.DarkGray
            LabelDIS.ForeColor = Color.DarkGray
            LabelOnDate.ForeColor = Color.DarkGray
            need2UpdateAllZones = True
            Exit Sub
        End If
        If Not myNeo.Connected Then
            LabelLINK.ForeColor = Color.DarkGray
            LabelEMG.ForeColor = Color.DarkGray
            LabelFLT.ForeColor = Color.DarkGray
            LabelDIS.ForeColor = Color.DarkGray
            LabelOnDate.ForeColor = Color.DarkGray
            need2UpdateAllZones = True
            Exit Sub
        End If

        LabelLINK.ForeColor = Color.Green
        If myNeo.FailureStatusActive Then
            LabelFLT.ForeColor = Color.Gold
        Else
            LabelFLT.ForeColor = Color.DarkGray
        End If
        If myNeo.DisarmStatusActive Then
            LabelDIS.ForeColor = Color.Gold
        Else
            LabelDIS.ForeColor = Color.DarkGray
        End If
        If myNeo.OnDate Then
            LabelOnDate.ForeColor = Color.Green
        Else
            LabelOnDate.ForeColor = Color.DarkGray
        End If
        Dim zc As UShort
        Dim i As Integer
        ' The full refresh waits for OnDate as well as a connection; until then
        ' need2UpdateAllZones stays set and the check repeats every tick.
        If need2UpdateAllZones And myNeo.OnDate() Then
            myNeo.foGetZonesCount(zc)
            For i = 1 To zc
                UpdateZoneInfo(i)
            Next
            need2UpdateAllZones = False
        End If
        If dgZones.RowCount > 0 Then
            ' Column 8 holds the meter value per row, read by the zone number in column 0 on every
            ' tick.
            For Each drow In dgZones.Rows
                zc = drow.cells(0).value
                myNeo.foGetZoneVumeter(zc, zvol)
                drow.cells(8).value = zvol
            Next
        End If
        Exit Sub
' Errors jump here and end the tick silently; the next tick starts again from the top.
EndTimer:
    End Sub


    Private Sub UpdateZonesDataGrid()
        On Error GoTo EndUpdat
        If Not Iniciado Then
            Exit Sub
        End If
        If myNeo Is Nothing Then
            Exit Sub
        End If
        If Not myNeo.OnDate() Then
            Exit Sub
        End If
        Dim sel As Integer = 0
        Automatico = True
        Dim zc As UShort
        Dim zvol As SByte
        Dim zsrc As UShort
        Dim zroute As UShort
        Dim zmute As Boolean
        Dim isDisar As Boolean
        Dim isFail As Boolean
        Dim isEmg As Boolean
        myNeo.foGetZonesCount(zc)
        ' When the device's zone count differs from the grid, the rows are recreated empty with
        ' one row per zone.
        If zc <> dgZones.RowCount Then
            If dgZones.SelectedRows.Count > 0 Then
                sel = dgZones.SelectedRows(0).Index
            End If
            dgZones.Rows.Clear()
            dgZones.Rows.Add(zc)
        End If
        For i As Integer = 1 To zc
            myNeo.foGetZoneVolume(i, zvol)
            myNeo.foGetZoneMute(i, zmute)
            myNeo.foGetZoneSource(i, zsrc, zroute)
            isDisar = myNeo.DisarmStatusActive(i)
            isFail = myNeo.FailureStatusActive(i)
            isEmg = myNeo.EmergencyStatusActive(i)
        Next

EndUpdat:
        ' Reached on both normal end and error, so Automatico never stays set after this method.
        Automatico = False
    End Sub

    Private Sub UpdateEmgStatus(active As Boolean)
        If active Then
            LabelEMG.ForeColor = Color.Red
        Else
            LabelEMG.ForeColor = Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' Zone ids are 1-based and map to grid row zoneId - 1; ids of 0 or beyond the row count are
    ''' ignored.
    ''' </summary>
    Private Sub UpdateZoneInfo(zoneId As UShort)
        On Error GoTo EndUpdat
        If Not Iniciado Then
            Exit Sub
        End If

        If Not myNeo.Connected Then Exit Sub
        Dim camp1 As String = Nothing
        Dim camp2 As String = Nothing
        Dim zvol As SByte
        Dim zsrc As UShort
        Dim zroute As UShort
        Dim zmute As Boolean
        Dim isDisar As Boolean
        Dim isFail As Boolean
        Dim isEmg As Boolean
        Dim zc As UShort
        Automatico = True
        myNeo.foGetZonesCount(zc)

        ' A count mismatch rebuilds the whole grid instead; the rebuild calls back here for every
        ' zone, and those nested calls find matching counts and fill their rows.
        If zc <> dgZones.RowCount Then
            RebuildZonesDatagrid()
            GoTo EndUpdat
        End If

        If zoneId < 1 Or zoneId > dgZones.RowCount Then
            GoTo EndUpdat
        End If

        myNeo.foGetZoneVolume(zoneId, zvol)
        myNeo.foGetZoneMute(zoneId, zmute)
        myNeo.foGetZoneSource(zoneId, zsrc, zroute)
        isDisar = myNeo.DisarmStatusActive(zoneId)
        isFail = myNeo.FailureStatusActive(zoneId)
        isEmg = myNeo.EmergencyStatusActive(zoneId)
        myNeo.foGetZoneExtraInfo(zoneId, camp1, camp2)
        ' Values are set in column order: id, volume, mute, source, route, disarm, failure,
        ' emergency, -100 as the meter's start value, then the two extra text fields.
        dgZones.Rows(zoneId - 1).SetValues(zoneId, zvol, zmute, zsrc, zroute, isDisar, isFail, isEmg, -100, camp1, camp2)
EndUpdat:
        Automatico = False
    End Sub

    Private Sub RebuildZonesDatagrid()
        If Not Iniciado Then
            Exit Sub
        End If

        If Not myNeo.Connected Then Exit Sub

        Dim zc As UShort

        myNeo.foGetZonesCount(zc)
        Dim sel As UShort
        If dgZones.SelectedRows.Count > 0 Then
            sel = dgZones.SelectedRows(0).Index
        End If

        ' The grid is emptied first so the row count matches zc exactly; Rows.Add(count) needs a
        ' count of at least one, hence the zc > 0 check.
        dgZones.Rows.Clear()
        If zc > 0 Then
            dgZones.Rows.Add(zc)
        End If
        For i As Integer = 1 To zc
            UpdateZoneInfo(i)
        Next
    End Sub

    Private Sub AddLog(text As String)
        Dim oneText As String = String.Empty
        ' The line break goes before each entry, so every entry starts on its own line; the time
        ' uses a 12-hour clock without AM or PM.
        oneText = Chr(13) & Chr(10) & DateTime.Now.ToString("h:mm:ss") & ": " & text
        textEvents.AppendText(oneText)
    End Sub

    Private Sub textEvents_DoubleClick(sender As Object, e As EventArgs) Handles textEvents.DoubleClick
        textEvents.Clear()
    End Sub
End Class
