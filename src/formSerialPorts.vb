' Shows and edits a connected device's serial port settings, its list of VCC entries and a serial
' self-test. A polling timer copies neo's configuration into the controls whenever the data event
' or a local edit has set Need2UpdateForm. During that copy Automatico is held so the edit
' handlers do not send the values straight back. User edits, VCC add, edit and remove actions and
' the self-test go out through foSet calls on neo, and the handlers return early until the form is
' built and neo is set and connected. The self-test is a timed sequence: a progress phase, then
' result reads spaced by TimerSerialTest's interval.
Imports MELDAREL.Device


Public Class formSerialPorts
    ''' <summary>
    ''' Screen position given by the caller; formLoad places the form relative to it.
    ''' </summary>
    Dim parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' The item index is the enum value (SERIAL_BAUD_RATES, SERIAL_PARITY).
        cbBaudRatesPA.Items.AddRange({"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        cbBaudRatesVA.Items.AddRange({"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        cbParityPA.Items.AddRange({"None", "Even", "Odd"})
        cbParityVA.Items.AddRange({"None", "Even", "Odd"})
        ' Need2UpdateForm starts True so the first Timer1 tick fills the controls, and Iniciado is
        ' set last so the handlers' guards ignore anything raised before construction is complete.
        Need2UpdateForm = True
        Iniciado = True
    End Sub
    ''' <summary>
    ''' Iniciado gates the handlers. Automatico is True only while Timer1_Tick writes into the
    ''' controls, so the edit handlers ignore events that writing raises. Need2UpdateForm requests a
    ''' refresh on the next tick.
    ''' </summary>
    Dim Iniciado As Boolean
    Dim Automatico As Boolean
    Dim Need2UpdateForm As Boolean

    ''' <summary>
    ''' WithEvents lets NeoOnDateEvent receive data_On_Date from the instance passed to the
    ''' constructor.
    ''' </summary>
    Private WithEvents neo As NEO240EN
    '
    Dim test_done As Boolean
    Dim test_get_in_progress As Boolean
    ''' <summary>
    ''' Set when a self-test starts; TimerSerialTest measures elapsed time from it to drive the
    ''' progress bar and decide when to read results.
    ''' </summary>
    Dim last_test As Date

    Private Sub formLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offsets the form 20 pixels right and 40 down, so a caller at (100, 100) gives (120,
        ' 140).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub
    Private Sub form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only flags a refresh; the controls are updated later by Timer1_Tick, not here.
    ''' </summary>
    Private Sub NeoOnDateEvent() Handles neo.data_On_Date
        Need2UpdateForm = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim index As Integer
        Dim selectedIndx As Integer
        Dim dev As NEO240EN.sNEO240EN_VCC_DEVICE
        Dim isAddrInstalled(0 To 7) As Boolean


        ' Any error jumps to L0, which clears Automatico and leaves Need2UpdateForm True so the
        ' whole refresh is retried on the next tick.
        On Error GoTo L0

        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub
        If (Not Need2UpdateForm) Then Exit Sub

        GroupBoxSelfTest.Enabled = (neo.NeoConfig.deviceInfo.etxFwVer >= 124)

        selectedIndx = -1
        For index = 0 To 7
            isAddrInstalled(index) = False
        Next

        ' Both the serial-port and VCC configuration must be reported current; otherwise
        ' Need2UpdateForm stays set and the next tick tries again.
        If (Not neo.get_OnDate(NEO240EN.NEO_DATA_VERSIONS.NEO_VER_SERIAL_PORT_CONFIG) Or _
            Not neo.get_OnDate(NEO240EN.NEO_DATA_VERSIONS.NEO_VER_VCC_CONFIG)) Then
            Exit Sub
        End If

        ' Set before any control is written, so change events raised below are ignored by
        ' SerialConfigurationChanged and the grid handlers. Combo boxes that are dropped down are
        ' skipped so a choice the user has open is not overwritten.
        Automatico = 1
        If (Not cbBaudRatesPA.DroppedDown) Then cbBaudRatesPA.SelectedIndex = CInt(neo.NeoConfig.serialPorts.PA.baud_rate)
        If (Not cbParityPA.DroppedDown) Then cbParityPA.SelectedIndex = CInt(neo.NeoConfig.serialPorts.PA.parity)
        numStopBitsPA.Value = CInt(neo.NeoConfig.serialPorts.PA.stopBits)
        rbMode485PA.Checked = (neo.NeoConfig.serialPorts.PA.mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_485)
        rbMode232PA.Checked = (neo.NeoConfig.serialPorts.PA.mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_232)
        labelVccMode.Visible = neo.NeoConfig.serialPorts.PA.workingInVccMode
        '
        If (Not cbBaudRatesVA.DroppedDown) Then cbBaudRatesVA.SelectedIndex = CInt(neo.NeoConfig.serialPorts.VA.baud_rate)
        If (Not cbParityVA.DroppedDown) Then cbParityVA.SelectedIndex = CInt(neo.NeoConfig.serialPorts.VA.parity)
        numStopBitsVA.Value = CInt(neo.NeoConfig.serialPorts.VA.stopBits)
        '
        If (dgVCC.Rows.Count > 0) Then
            ' The selected row index is remembered before the rows are rebuilt and restored if the
            ' new list is still long enough; selection follows position, not address.
            If (dgVCC.SelectedRows.Count > 0) Then selectedIndx = dgVCC.SelectedRows.Item(0).Index
        End If
        dgVCC.Rows.Clear()
        If (Not neo.NeoConfig.vcc Is Nothing) Then
            For Each dev In neo.NeoConfig.vcc
                dgVCC.Rows.Add(dev.addr, dev.zoneId, dev.info)
                ' Addresses outside 0 to 7 still appear in the grid but are not marked, since
                ' isAddrInstalled has only eight slots.
                If (dev.addr >= 0 And dev.addr < 8) Then
                    isAddrInstalled(dev.addr) = True
                End If
            Next
        End If
        If (selectedIndx >= 0) Then
            If (selectedIndx < dgVCC.Rows.Count) Then
                dgVCC.Rows.Item(selectedIndx).Selected = True
            End If
        End If

        ' cbAddr offers only the addresses 0 to 7 not used by a listed device; with devices at 0
        ' and 3 it holds 1, 2, 4, 5, 6, 7. The old index is kept if still in range, else the first
        ' item is chosen, and the box is disabled when all eight are used.
        If (Not cbAddr.DroppedDown) Then
            selectedIndx = cbAddr.SelectedIndex
            cbAddr.Items.Clear()
            For index = 0 To 7
                If (Not isAddrInstalled(index)) Then
                    cbAddr.Items.Add(index)
                End If
            Next
            If (selectedIndx >= 0 And selectedIndx < cbAddr.Items.Count) Then
                cbAddr.SelectedIndex = selectedIndx
            Else
                If (cbAddr.Items.Count > 0 And cbAddr.SelectedIndex < 0) Then cbAddr.SelectedIndex = 0
            End If
            cbAddr.Enabled = cbAddr.Items.Count > 0
        End If

        ' cbZones is rebuilt from the zone ids in zm.zones with the same index-keeping rule as
        ' cbAddr.
        If (Not cbZones.DroppedDown) Then
            Dim zone As NEO240EN.sT_ZONE_STATUS

            selectedIndx = cbZones.SelectedIndex
            cbZones.Items.Clear()
            With neo.NeoConfig
                If (Not .zm.zones Is Nothing) Then
                    For Each zone In neo.NeoConfig.zm.zones
                        cbZones.Items.Add(zone.id)
                    Next
                End If
            End With
            If (selectedIndx >= 0 And selectedIndx < cbZones.Items.Count) Then
                cbZones.SelectedIndex = selectedIndx
            Else
                If (cbZones.Items.Count > 0 And cbZones.SelectedIndex < 0) Then cbZones.SelectedIndex = 0
            End If
            cbZones.Enabled = cbZones.Items.Count > 0
        End If
        ' Adding a device needs both a free address and at least one zone.
        btnAddVCC.Enabled = (cbAddr.Items.Count > 0 And cbZones.Items.Count > 0)

        ' Clearing the flag stops refreshes until the next data event or local edit sets it again.
        Need2UpdateForm = 0
        Automatico = 0
        Exit Sub

L0:
        Automatico = 0
        ' -1 converts to True, so the refresh is retried on the next tick.
        Need2UpdateForm = -1
    End Sub

    ''' <summary>
    ''' Sends one port's full settings whenever any of its controls changes; the sender decides the
    ''' port, and the other port's controls are not read.
    ''' </summary>
    Private Sub SerialConfigurationChanged(ByVal sender As System.Object, e As System.EventArgs) _
        Handles numStopBitsVA.ValueChanged, _
                numStopBitsPA.ValueChanged, _
                cbBaudRatesVA.SelectedIndexChanged, _
                cbBaudRatesPA.SelectedIndexChanged, _
                cbParityVA.SelectedIndexChanged, _
                cbParityPA.SelectedIndexChanged, _
                rbMode485PA.CheckedChanged
        Dim bauds As NEO240EN.SERIAL_BAUD_RATES
        Dim mode As NEO240EN.SERIAL_MODES
        Dim parity As NEO240EN.SERIAL_PARITY
        Dim vaPort As Boolean
        Dim stopBits As NEO240EN.SERIAL_STOP_BITS

        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub
        If (Automatico) Then Exit Sub

        If (sender.Equals(cbBaudRatesPA) Or _
            sender.Equals(cbParityPA) Or _
            sender.Equals(numStopBitsPA) Or _
            sender.Equals(rbMode485PA)) Then
            ' False for the PA controls, True (-1) for every other sender, which are the VA
            ' controls.
            vaPort = 0
        Else
            vaPort = -1
        End If

        If (vaPort) Then
            parity = cbParityVA.SelectedIndex
            bauds = cbBaudRatesVA.SelectedIndex
            stopBits = Convert.ToByte(numStopBitsVA.Value)
            ' The VA port is always sent in 485 mode; it has no mode control on this form.
            mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_485
        Else
            parity = cbParityPA.SelectedIndex
            bauds = cbBaudRatesPA.SelectedIndex
            stopBits = Convert.ToByte(numStopBitsPA.Value)
            ' Unchecking rbMode485PA also raises this handler, and then SERIAL_MODE_232 is sent.
            If (rbMode485PA.Checked) Then
                mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_485
            Else
                mode = NEO240EN.SERIAL_MODES.SERIAL_MODE_232
            End If
        End If
        neo.foSetSerialPortConfig(vaPort, mode, bauds, parity, stopBits, False)
    End Sub

    Private Sub btnAddVCC_Click(sender As System.Object, e As System.EventArgs) Handles btnAddVCC.Click
        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub

        ' Both combo boxes need a selection; their selected items are passed as address and zone
        ' id, and the flag makes the next tick reload the grid.
        If (cbZones.SelectedItem Is Nothing) Then Exit Sub
        If (cbAddr.SelectedItem Is Nothing) Then Exit Sub

        neo.foSetConfigVCC(cbAddr.SelectedItem, cbZones.SelectedItem, textVCCinfo.Text, False)
        Need2UpdateForm = True
    End Sub

    Private Sub dgVCC_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVCC.CellValueChanged
        Dim addr As Byte
        Dim zoneId As UShort
        Dim info As String
        Dim row As DataGridViewCellCollection

        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub
        If (Automatico) Then Exit Sub

        ' The address and zone cells are read whichever column was edited.
        row = Me.dgVCC.Rows.Item(e.RowIndex).Cells

        addr = row.Item(0).Value
        zoneId = row.Item(1).Value
        '
        If (e.ColumnIndex = 2) Then
            info = row.Item(2).Value
            If (info Is Nothing) Then info = String.Empty
        Else
            info = Nothing
        End If
        '
        neo.foSetConfigVCC(addr, zoneId, info, False)
        Need2UpdateForm = True
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        Dim addr As Byte

        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub
        If (Automatico) Then Exit Sub

        If (dgVCC.SelectedRows Is Nothing OrElse dgVCC.SelectedRows.Count = 0) Then Exit Sub
        ' Removes by the address in the first cell of the first selected row; only that row is
        ' acted on even if several are selected.
        addr = dgVCC.SelectedRows.Item(0).Cells.Item(0).Value
        neo.foSetRemoveVCC(addr, False)
        Need2UpdateForm = True
    End Sub

    Private Sub RemoveAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllToolStripMenuItem.Click
        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub
        If (Automatico) Then Exit Sub

        neo.foSetRemoveAllVCC(False)
        Need2UpdateForm = True
    End Sub


    Private Sub btnDoSelfTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoSelfTest.Click
        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub

        ' test_done and last_test start the progress phase in TimerSerialTest_Tick; the labels
        ' show "..." until a result is read.
        test_done = True
        last_test = Date.Now()

        labelResult.Text = "..."
        labelLastExecution.Text = "..."
        labelResult.ForeColor = Color.Black
        labelLastExecution.ForeColor = Color.Black

        neo.foSetExecuteSerial485SelfTest()

        ' An interval under 1000 marks the progress phase; TimerSerialTest_Tick switches it to
        ' 1500 once it has asked for the result.
        TimerSerialTest.Interval = 250

    End Sub

    Private Sub TimerSerialTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSerialTest.Tick
        Dim perc As Byte
        Dim tt As TimeSpan

        If (Not Iniciado) Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If (Not neo.Connected) Then Exit Sub

        ' test_done is never cleared here, so after the first test every later tick keeps running
        ' this sequence.
        If (Not test_done) Then Exit Sub

        tt = Date.Now - last_test
        ' For the first 2.5 seconds the bar shows elapsed ms / 35 + 5, so 1000 ms gives 29 + 5 =
        ' 34 and 2450 ms gives 70 + 5 = 75.
        If (tt.TotalMilliseconds < 2500) Then
            tt = Date.Now() - last_test
            perc = CByte(Math.Round(tt.TotalMilliseconds / 35) + 5)
            If (perc > 100) Then perc = 100
            ProgressBar1.Visible = True
            ProgressBar1.Value = perc
        Else
            ' The first tick after 2.5 s requests the result and restarts the timer at 1500 ms;
            ' each later tick requests it again and shows what serial_selftest_result holds.
            If (TimerSerialTest.Interval < 1000) Then
                TimerSerialTest.Stop()
                neo.foGet485SelfTestResult()
                ProgressBar1.Value = 100
                TimerSerialTest.Interval = 1500
                TimerSerialTest.Start()
            Else
                ProgressBar1.Visible = False
                neo.foGet485SelfTestResult()
                With neo
                    ' A lastExecution year before 2001 is shown as no result yet.
                    If (.serial_selftest_result.lastExecution.Year < 2001) Then
                        labelResult.Text = "..."
                        labelLastExecution.Text = "..."
                        labelResult.ForeColor = Color.Black
                        labelLastExecution.ForeColor = Color.Black
                    Else
                        If (Not .serial_selftest_result.test_error) Then
                            labelResult.ForeColor = Color.Green
                            labelResult.Text = "OK"
                        Else
                            labelResult.ForeColor = Color.Red
                            labelResult.Text = "ERROR: "
                            ' The suffix names the failed direction; the final branch covers every
                            ' case where PA_to_VA_error is False.
                            If (.serial_selftest_result.PA_to_VA_error And .serial_selftest_result.VA_to_PA_error) Then
                                labelResult.Text &= " (VA->PA) + (PA->VA)"
                            ElseIf (.serial_selftest_result.PA_to_VA_error) Then
                                labelResult.Text &= " (PA->VA)"
                            Else
                                labelResult.Text &= " (VA->PA)"
                            End If
                        End If
                        labelLastExecution.Text = .serial_selftest_result.lastExecution.ToString
                    End If
                End With
            End If
        End If

    End Sub

End Class
