' Builds an engineering window for a device's ETX communication block, with five per-port panels,
' a 128-row register table and a VLAN table. Device data arrives two ways: a register-read timer
' asks the device for all registers and the reply event fills the Value column, while a refresh
' timer copies the synced configuration into the VLAN table and port panels. User edits in the
' VLAN table or the panels set changesDone, which stops the refresh timer from overwriting them
' until Apply or Undo clears it. Automatico is raised around every programmatic grid write so the
' edit handlers ignore those writes.
Imports MELDAREL

Partial Public Class formETXCommTool

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive the register-value reply and the
    ''' data_On_Date notification from this object.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN

    Private parentLoc As Drawing.Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        ' Stored before the sync call below, which goes through this field.
        Me.neo = neo
        ' Kept for formLoad, which places the window at this point offset by 20 right and 40 down.
        parentLoc = loc

        ' One panel per port, in the order of the labels: B, A, DSP, X, MCU.
        ReDim port_forms(4)
        For i As Integer = 0 To 4
            ' The loop counter doubles as the port enum value, so panel i is bound to port i.
            port_forms(i) = New formEtxCommSinglePort(CType(i, Device.NEO240EN.ETX_COMM_PORTS))
            port_forms(i).TopLevel = False
            TableLayoutPorts.Controls.Add(port_forms(i), 0, i)
            ' Every panel edit is routed to ConfigurationChangedListener, which marks pending
            ' changes the same way as a VLAN table edit.
            AddHandler port_forms(i).ConfigurationChanged, AddressOf ConfigurationChangedListener
        Next

        ' One row per register, in address order: the row index is the address written.
        For addr As Integer = 0 To 127
            dgRegistersTable.Rows.Add(addr, "0x" & addr.ToString("X2"), "", "", getRegisterName(addr))
        Next

        ' Paired with the matching call in FormClosing that turns syncing off again for the same
        ' data version.
        Me.neo.SetParameterSyncEnable(Device.NEO240EN.NEO_DATA_VERSIONS.etx_comm, True)
        ' Lets the first refresh tick load the device configuration into the tables and panels.
        need2UpdatePanel = True
        ' Set last, so cell-change events fired while the grid is filled above are ignored by the
        ' handlers.
        Iniciado = True
    End Sub
    ''' <summary>
    ''' Iniciado gates every handler; until the constructor ends they return at once.
    ''' </summary>
    Dim Iniciado As Boolean
    ''' <summary>
    ''' Automatico is True only while this form writes grid cells itself, so the cell-change
    ''' handlers skip those writes.
    ''' </summary>
    Dim Automatico As Boolean
    Dim updateScreen As Boolean
    ''' <summary>
    ''' need2UpdatePanel asks the refresh timer to reload from the device; it is set on start, on
    ''' data_On_Date, on Undo and after Apply.
    ''' </summary>
    Dim need2UpdatePanel As Boolean

    ''' <summary>
    ''' changesDone marks edits not yet applied; while True the refresh timer leaves the tables and
    ''' panels alone.
    ''' </summary>
    Dim changesDone As Boolean

    ''' <summary>
    ''' Five panels, indexed 0 to 4 in the same order as the port enum values used in the
    ''' constructor.
    ''' </summary>
    Private port_forms() As formEtxCommSinglePort

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        'Show window at parent site
        Me.Location = Drawing.Point.Add(parentLoc, New Size(20, 40))
        ' Panels are shown after the move, once the form exists as a window.
        Me.BringToFront()
        ' Shown here, once the window is up, so that opening it as a dialog does not disable them.
        For Each port In port_forms
            port.Show()
        Next
    End Sub

    ''' <summary>
    ''' Closing also runs FormClosing, which stops polling and turns syncing off.
    ''' </summary>
    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'capture key and do same as close button 
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    ''' <summary>
    ''' Stops register polling first, so no read request is sent after the sync flag is turned off.
    ''' </summary>
    Private Sub formETXCommTool_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TimerRegistersRead.Stop()
        Me.neo.SetParameterSyncEnable(Device.NEO240EN.NEO_DATA_VERSIONS.etx_comm, False)
    End Sub

    ''' <summary>
    ''' Reply to foGetETXCommReadRegisters; regVal is indexed by register address and must hold at
    ''' least 128 bytes.
    ''' </summary>
    Private Sub registerValuesReceived(regVal As Byte()) Handles neo.etx_Comm_Tool_RegVal_Received
        Dim rowIndex As Integer
        Dim row As Byte

        ' Suppresses dgRegistersTable_CellValueChanged, so showing a read value never writes it
        ' back to the device.
        Automatico = True

        For row = 0 To 127

            ' The row is found by searching the table, so a row missing its address is skipped
            ' instead of receiving another register's value.
            rowIndex = getRegisterTableIndex(row)

            If rowIndex < 0 Then Continue For

            ' buscar la row index correspondiente
            dgRegistersTable.Rows(rowIndex).Cells(colValue.Index).Value = "0x" + regVal(row).ToString("X2")
        Next

        ' Cleared after the loop, so user edits are handled again.
        Automatico = False

    End Sub

    ''' <summary>
    ''' Returns the index of the first row whose address cell parses to addr, or -1 if addr is above
    ''' 127, the table is empty, nothing matches or any error occurs on the way.
    ''' </summary>
    Private Function getRegisterTableIndex(addr As Byte) As Integer
        ' Any exception in the scan jumps to COM_Exit, so callers only ever get a row index or -1.
        On Error GoTo COM_Exit
        If addr > 127 Then Return -1
        If dgRegistersTable.Rows Is Nothing Then Return -1
        If dgRegistersTable.Rows.Count <= 0 Then Return -1

        ' Linear scan over all rows, so at most 128 comparisons per lookup.
        For Each registry In dgRegistersTable.Rows
            Dim value = 0
            If Not Integer.TryParse(registry.Cells(colAddr.Index).Value, value) Then Continue For
            If value = addr Then Return registry.Index
        Next

COM_Exit:
        ' Reached both when no row matches and when an error was raised.
        Return -1
    End Function

    ''' <summary>
    ''' Turns a hex entry in the New Value column into a register write, then rewrites the cell in a
    ''' normalized form.
    ''' </summary>
    Private Sub dgRegistersTable_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgRegistersTable.CellValueChanged
        ' Skips events raised during setup and by the form's own writes, including the rewrite at
        ' the end of this handler.
        If Not Iniciado Or Automatico Then Exit Sub

        ' confirmar que la tabla está disponible
        If dgRegistersTable.Rows Is Nothing Then Exit Sub

        ' Upper-casing lets a lower-case prefix or digits such as "0x1f" be accepted.
        Dim num_str As String = Convert.ToString(dgRegistersTable.Rows(e.RowIndex).Cells(colNewVal.Index).Value).ToUpper
        Dim value As Integer = 0
        Dim is_valid As Boolean = True

        ' The prefix is optional: "1F" and "0X1F" give the same value.
        If num_str.Length >= 2 AndAlso num_str.Substring(0, 2) = "0X" Then
            num_str = num_str.Substring(2)
        End If

        ' Builds the value one hex digit at a time, e.g. "1F": 0*16+1 = 1, then 1*16+15 = 31.
        For i = 0 To num_str.Length - 1
            If "0123456789ABCDEF".IndexOf(num_str(i)) < 0 Then
                is_valid = False
                Exit For
            Else
                ' add digit
                value = value << 4
                value = value + "0123456789ABCDEF".IndexOf(num_str(i))
                ' Stops as soon as the value passes one byte, e.g. "100" reaches 256 on its third
                ' digit and is rejected.
                If value > 255 Then
                    is_valid = False
                    Exit For
                End If
            End If
        Next

        ' The row index is used as the register address, so e.g. "0x1f" typed in row 5 writes 31
        ' to register 5.
        If is_valid And value <= 255 Then neo.foSetEtxCommWriteReg(e.RowIndex, value)

        ' The cell is rewritten below; without this flag the rewrite would re-enter this handler.
        Automatico = True

        If is_valid And value <= 255 Then
            ' A valid entry is shown back as two upper-case hex digits, e.g. 31 becomes "0x1F".
            dgRegistersTable.Rows(e.RowIndex).Cells(colNewVal.Index).Value = "0x" & value.ToString("X2")
        Else
            dgRegistersTable.Rows(e.RowIndex).Cells(colNewVal.Index).Value = "<invalid value>"
        End If
        Automatico = False

    End Sub

    ''' <summary>
    ''' Polls the device only while it is connected and the tab at index 1 is selected; the reply
    ''' comes back through registerValuesReceived.
    ''' </summary>
    Private Sub TimerRegistersRead_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRegistersRead.Tick
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If TabControl1.SelectedIndex <> 1 Then Exit Sub

        ' solicitar iterativamente los registros
        neo.foGetETXCommReadRegisters()
    End Sub

    ''' <summary>
    ''' Maps a register address to its display label; any address without a case, such as 3, 12 to
    ''' 15 or 24, gets "&lt;reserved&gt;".
    ''' </summary>
    Private Function getRegisterName(addr As Byte) As String
        Dim name As String = "<reserved>"

        Select Case addr
            Case 0
                name = " Chip ID0 "
            Case 1
                name = " Chip ID1"
            Case 2
                name = " Global Control 0 "
            Case 4
                name = " Global Control 2 "
            Case 5
                name = " Global Control 3 "
            Case 6
                name = " Global Control 4 "
            Case 7
                name = " Global Control 5 "
            Case 8
                name = " Global Control 6 "
            Case 9
                name = " Global Control 7 "
            Case 10
                name = " Global Control 8 "
            Case 11
                name = " Global Control 9 "
            Case 16
                ' Each port block starts at 16 times its port number, e.g. Port 3 Control 0 is at
                ' 48 = 16*3 and Port 5 Control 0 at 80.
                name = " Port 1 Control 0 "
            Case 17
                name = " Port 1 Control 1 "
            Case 18
                name = " Port 1 Control 2 "
            Case 19
                name = " Port 1 Control 3 "
            Case 20
                name = " Port 1 Control 4 "
            Case 21
                name = " Port 1 Control 5 "
            Case 22
                name = " Port 1 Control 6 "
            Case 23
                name = " Port 1 Control 7 "
            Case 25
                name = " Port 1 Control 9 "
            Case 26
                name = " Port 1 Control 10"
            Case 28
                name = " Port 1 Control 12 "
            Case 29
                name = " Port 1 Control 13 "
            Case 30
                name = " Port 1 Status 0 "
            Case 31
                name = " Port 1 Control 14 "
            Case 32
                name = " Port 2 Control 0 "
            Case 33
                name = " Port 2 Control 1 "
            Case 34
                name = " Port 2 Control 2 "
            Case 35
                name = " Port 2 Control 3 "
            Case 36
                name = " Port 2 Control 4 "
            Case 37
                name = " Port 2 Control 5 "
            Case 38
                name = " Port 2 Control 6 "
            Case 39
                name = " Port 2 Control 7 "
            Case 41
                name = " Port 2 Control 9 "
            Case 42
                name = " Port 2 Control 10"
            Case 44
                name = " Port 2 Control 12 "
            Case 45
                name = " Port 2 Control 13 "
            Case 46
                name = " Port 2 Status 0 "
            Case 47
                name = " Port 2 Control 14 "
            Case 48
                name = " Port 3 Control 0 "
            Case 49
                name = " Port 3 Control 1 "
            Case 50
                name = " Port 3 Control 2 "
            Case 51
                name = " Port 3 Control 3 "
            Case 52
                name = " Port 3 Control 4 "
            Case 53
                name = " Port 3 Control 5 "
            Case 54
                name = " Port 3 Control 6 "
            Case 55
                name = " Port 3 Control 7 "
            Case 57
                name = " Port 3 Control 9 "
            Case 58
                name = " Port 3 Control 10"
            Case 60
                name = " Port 3 Control 12 "
            Case 61
                name = " Port 3 Control 13 "
            Case 62
                name = " Port 3 Status 0 "
            Case 63
                name = " Port 3 Control 14 "
            Case 64
                name = " Port 4 Control 0 "
            Case 65
                name = " Port 4 Control 1 "
            Case 66
                name = " Port 4 Control 2 "
            Case 67
                name = " Port 4 Control 3 "
            Case 68
                name = " Port 4 Control 4 "
            Case 69
                name = " Port 4 Control 5 "
            Case 70
                name = " Port 4 Control 6 "
            Case 71
                name = " Port 4 Control 7 "
            Case 73
                name = " Port 4 Control 9 "
            Case 74
                name = " Port 4 Control 10"
            Case 76
                name = " Port 4 Control 12 "
            Case 77
                name = " Port 4 Control 13 "
            Case 78
                name = " Port 4 Status 0 "
            Case 79
                name = " Port 4 Control 14 "
            Case 80
                name = " Port 5 Control 0 "
            Case 81
                name = " Port 5 Control 1 "
            Case 82
                name = " Port 5 Control 2 "
            Case 83
                name = " Port 5 Control 3 "
            Case 84
                name = " Port 5 Control 4 "
            Case 85
                name = " Port 5 Control 5 "
            Case 86
                name = " Port 5 Control 6 "
            Case 87
                name = " Port 5 Control 7 "
            Case 89
                name = " Port 5 Control 9 "
            Case 90
                name = " Port 5 Control 10"
            Case 92
                name = " Port 5 Control 12 "
            Case 93
                name = " Port 5 Control 13 "
            Case 94
                name = " Port 5 Status 0 "
            Case 95
                name = " Port 5 Control 14 "
            Case 96
                name = " TOS Priority Control Register 0 "
            Case 97
                name = " TOS Priority Control Register 1 "
            Case 98
                name = " TOS Priority Control Register 2 "
            Case 99
                name = " TOS Priority Control Register 3 "
            Case 100
                name = " TOS Priority Control Register 4 "
            Case 101
                name = " TOS Priority Control Register 5 "
            Case 102
                name = " TOS Priority Control Register 6 "
            Case 103
                name = " TOS Priority Control Register 7 "
            Case 104
                name = " MAC Address Register 0 "
            Case 105
                name = " MAC Address Register 1 "
            Case 106
                name = " MAC Address Register 2 "
            Case 107
                name = " MAC Address Register 3 "
            Case 108
                name = " MAC Address Register 4 "
            Case 109
                name = " MAC Address Register 5 "
            Case 110
                name = " Indirect Access Control 0 "
            Case 111
                name = " Indirect Access Control 1 "
            Case 112
                name = " Indirect Data Register 8 "
            Case 113
                name = " Indirect Data Register 7 "
            Case 114
                name = " Indirect Data Register 6 "
            Case 115
                name = " Indirect Data Register 5 "
            Case 116
                name = " Indirect Data Register 4 "
            Case 117
                name = " Indirect Data Register 3 "
            Case 118
                name = " Indirect Data Register 2 "
            Case 119
                name = " Indirect Data Register 1 "
            Case 120
                name = " Indirect Data Register 0 "
            Case 121
                name = " Digital Testing Status 0 "
            Case 122
                name = " Digital Testing Status 1 "
            Case 123
                name = " Digital Testing Control 0 "
            Case 124
                name = " Digital Testing Control 1 "
            Case 125
                name = " Analog Testing Control 0 "
            Case 126
                name = " Analog Testing Control 1 "
            Case 127
                name = " Analog Testing Status "

        End Select

        Return name

    End Function

    ''' <summary>
    ''' Colors the VLAN id cell red when it is not a whole number or lies outside 1 to 4095, e.g.
    ''' "0" or "4096" turn red and "100" stays black.
    ''' </summary>
    Private Sub dgVLANTable_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVLANTable.CellValueChanged
        If Not Iniciado Or Automatico Then Exit Sub

        Dim value As Integer

        If Not Integer.TryParse(dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Value, value) Then
            dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.ForeColor = Color.Red
            dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.SelectionForeColor = Color.Red
        Else
            If value <= 0 Or value > 4095 Then
                dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.ForeColor = Color.Red
                dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.SelectionForeColor = Color.Red
            Else
                dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.ForeColor = Color.Black
                dgVLANTable.Rows(e.RowIndex).Cells(colVLAN.Index).Style.SelectionForeColor = Color.Black
            End If
        End If

        ' Marking changes here keeps the refresh timer from replacing the edited table with device
        ' data.
        Me.changesDone = True
        Me.groupChanges.Enabled = True
        ' Apply stays disabled until every VLAN cell parses and each port's default VLAN is in the
        ' table.
        Me.btnApply.Enabled = Me.CheckValidConfigurationOnForm()

    End Sub

    Private Sub dgVLANTable_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVLANTable.CellContentClick
        If Not Iniciado Or Automatico Then Exit Sub
        ' Clicks in the first two columns are ignored; the other columns hold the five membership
        ' values, as the SetValues order in TimerRefresco_Tick shows.
        If e.ColumnIndex < 2 Then Exit Sub

        Me.changesDone = True
        Me.groupChanges.Enabled = True
        Me.btnApply.Enabled = Me.CheckValidConfigurationOnForm()
    End Sub

    ''' <summary>
    ''' Raised by any port panel; treated like a VLAN table edit.
    ''' </summary>
    Private Sub ConfigurationChangedListener()
        Me.changesDone = True
        Me.groupChanges.Enabled = True
        Me.btnApply.Enabled = Me.CheckValidConfigurationOnForm()
    End Sub

    ''' <summary>
    ''' Only sets the flag; the refresh timer performs the reload on its next tick.
    ''' </summary>
    Private Sub OnDateEventHandler() Handles neo.data_On_Date
        Me.need2UpdatePanel = True
    End Sub

    Private Sub btnAddOrRemoveVLAN_Click(sender As System.Object, e As System.EventArgs) Handles btnAddVLAN.Click, btnRemoveVLAN.Click

        If Not Iniciado Then Exit Sub

        If sender.Equals(btnAddVLAN) Then
            ' The table is capped at 16 rows; once it is full the add does nothing.
            If Me.dgVLANTable.Rows IsNot Nothing AndAlso Me.dgVLANTable.Rows.Count >= 16 Then Exit Sub
            ' Both the index and VLAN id cells get the next number and all five port memberships
            ' start checked, e.g. a fourth row starts as 4, 4.
            Me.dgVLANTable.Rows.Add(Me.dgVLANTable.Rows.Count + 1, Me.dgVLANTable.Rows.Count + 1, True, True, True, True, True)
            Me.changesDone = True
            Me.groupChanges.Enabled = True
            Me.btnApply.Enabled = Me.CheckValidConfigurationOnForm()
        Else
            If Me.dgVLANTable.Rows Is Nothing Then Exit Sub
            If Me.dgVLANTable.Rows.Count <= 0 Then Exit Sub
            If Me.dgVLANTable.SelectedCells Is Nothing OrElse Me.dgVLANTable.SelectedCells.Count = 0 Then Exit Sub

            Dim index As Integer

            ' Only the first selected cell counts, so one row is removed per click.
            index = Me.dgVLANTable.SelectedCells.Item(0).RowIndex

            Me.dgVLANTable.Rows.RemoveAt(index)

            Me.changesDone = True
            Me.groupChanges.Enabled = True
            Me.btnApply.Enabled = Me.CheckValidConfigurationOnForm()

            ' Renumbers the index column from the removed position, e.g. rows 1, 2, 3, 4 with row
            ' 2 removed become 1, 2, 3.
            For i As Integer = index To dgVLANTable.Rows.Count - 1
                dgVLANTable.Rows(i).Cells(0).Value = i + 1
            Next

        End If

        ' The panels get the new VLAN list so their default VLAN choices match the edited table.
        UpdateVlanList()

        btnAddVLAN.Enabled = dgVLANTable.Rows.Count < 16
        btnRemoveVLAN.Enabled = dgVLANTable.Rows.Count > 0

    End Sub

    ''' <summary>
    ''' Collects the VLAN ids that parse as UShort, in table order, and passes the same list to all
    ''' five panels; cells that do not parse are left out.
    ''' </summary>
    Private Sub UpdateVlanList()
        Dim index As Integer
        Dim vlans = New UInt16() {}
        Dim value As UInt16

        If Me.dgVLANTable.Rows IsNot Nothing Then
            For index = 0 To Me.dgVLANTable.Rows.Count - 1

                If UShort.TryParse(Me.dgVLANTable.Rows(index).Cells(colVLAN.Index).Value, value) Then
                    ' Grows the array by one element, keeping the values already collected.
                    ReDim Preserve vlans(vlans.Length)
                    vlans(vlans.Length - 1) = value
                End If
            Next
        End If


        For index = 0 To 4
            ' Only the list changes: each panel keeps the port config currently shown on it.
            Me.port_forms(index).SetVlanList(vlans)
        Next

    End Sub

    ''' <summary>
    ''' Clearing changesDone and setting need2UpdatePanel lets the next refresh tick reload the
    ''' device configuration over the unapplied edits.
    ''' </summary>
    Private Sub btnUndo_Click(sender As System.Object, e As System.EventArgs) Handles btnUndo.Click
        'Update the panels
        Me.need2UpdatePanel = True
        'And disable the group containing the changes
        Me.changesDone = False
        Me.groupChanges.Enabled = False
    End Sub

    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        If Not Iniciado Then Exit Sub
        If Me.neo Is Nothing Then Exit Sub
        If Me.neo.Connected = False Then Exit Sub
        ' Rechecked here because Apply can be clicked after the state it was enabled for has
        ' changed.
        If Not Me.CheckValidConfigurationOnForm() Then Exit Sub

        ' obtiene la configuración de los puertos
        ' "intercepta" cualquier cambio hasta que se aplican todas las opciones
        Dim port_cfg(0 To 4) As Device.NEO240EN.sNEO240EN_ETX_COMM_PORT
        Dim vlan_cfg() As Device.NEO240EN.sNEO240EN_ETX_COMM_VLAN
        Dim vlan_idx As Integer
        Dim vlan_idx_max As Integer

        Dim valid As Boolean
        Dim vlan As UInt16

        Dim row As DataGridViewRow

        Dim port_idx As Integer
        For port_idx = 0 To 4
            ' Each panel fills its own element of port_cfg, so index i carries the configuration
            ' of port i.
            Me.port_forms(port_idx).GetPortConfig(port_cfg(port_idx))
        Next

        ' One element per table row; with an empty table this yields an empty array.
        ReDim vlan_cfg(Me.dgVLANTable.Rows.Count - 1)

        For vlan_idx = 0 To Me.dgVLANTable.Rows.Count - 1
            row = Me.dgVLANTable.Rows(vlan_idx)

            With vlan_cfg(vlan_idx)
                .port_A_member = row.Cells(colPortA.Index).Value
                .port_B_member = row.Cells(colPortB.Index).Value
                .port_X_member = row.Cells(colPortX.Index).Value
                .port_MCU_member = row.Cells(colPortMCU.Index).Value
                .port_DSP_member = row.Cells(colPortDSP.Index).Value
                .table_index = row.Cells(colIndex.Index).Value

                ' obtener el id de vlan
                valid = UInt16.TryParse(row.Cells(colVLAN.Index).Value, vlan)
                'Also send it if it fails
                If valid And vlan > 0 And vlan < 4096 Then .vlan_id = vlan Else .vlan_id = 0

            End With

            row = Nothing

        Next

        ' The result is read by its "state" key; only a success result is followed by the
        ' half-second pause.
        If Me.neo.foSetEtxCommConfiguration(port_cfg, vlan_cfg)("state") = Device.NEO240EN.NEO_RESULT.success Then
            Threading.Thread.Sleep(500)
        End If

        ' Asks the refresh timer to reload what the device now holds; clearing changesDone below
        ' lets that reload run.
        Me.need2UpdatePanel = True

        Me.changesDone = False
        Me.groupChanges.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns False if any VLAN id cell fails to parse as UInt16 or if any port's def_vlan is not
    ''' among the parsed ids; with an empty table every port fails the check.
    ''' </summary>
    Private Function CheckValidConfigurationOnForm() As Boolean
        Dim vlans() As UInt16 = New UInt16() {}
        Dim temp As UInt16
        Dim row As DataGridViewRow
        'Collect the VLAN Ids
        If Me.dgVLANTable.Rows IsNot Nothing Then
            For Each row In dgVLANTable.Rows
                If UInt16.TryParse(row.Cells(colVLAN.Index).Value, temp) Then
                    ReDim Preserve vlans(vlans.Length)
                    vlans(vlans.Length - 1) = temp
                Else
                    'Format problem found
                    Return False
                End If
            Next
        End If
        'Verify all ports point to one of the existing vlans
        Dim port As Device.NEO240EN.sNEO240EN_ETX_COMM_PORT
        Dim i As Integer

        For i = 0 To 4
            port_forms(i).GetPortConfig(port)
            ' Array.IndexOf returns -1 when the default VLAN is absent, e.g. a port with def_vlan
            ' 7 against ids 1 and 2 fails.
            If Array.IndexOf(vlans, port.def_vlan) < 0 Then Return False
        Next

        'No error found
        Return True

    End Function

    ''' <summary>
    ''' Reloads the screen from the synced device configuration only when the data is current, a
    ''' reload was asked for and no edits are pending.
    ''' </summary>
    Private Sub TimerRefresco_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRefresco.Tick
        If Not Iniciado Then Exit Sub
        If Me.neo Is Nothing Then Exit Sub
        If Not Me.neo.Connected Then Exit Sub
        If Me.neo.NeoConfig.etx_comm.ports Is Nothing Then Exit Sub

        If Me.neo.OnDate(Device.NEO240EN.NEO_DATA_VERSIONS.etx_comm) And Me.need2UpdatePanel And Not Me.changesDone Then
            Dim vlans() As UInt16
            Dim i As Integer
            Dim j As Integer
            With Me.neo.NeoConfig
                'Update switch
                Automatico = True

                ' The two labels show the status as two bits, e.g. 2 gives SW1 "1" and SW2 "0";
                ' values other than 0 to 3 leave both labels unchanged.
                If .etx_comm.dip_switch_status = 0 Then
                    labelSW1.Text = "0"
                    labelSW2.Text = "0"
                ElseIf .etx_comm.dip_switch_status = 1 Then
                    labelSW1.Text = "0"
                    labelSW2.Text = "1"
                ElseIf .etx_comm.dip_switch_status = 2 Then
                    labelSW1.Text = "1"
                    labelSW2.Text = "0"
                ElseIf .etx_comm.dip_switch_status = 3 Then
                    labelSW1.Text = "1"
                    labelSW2.Text = "1"
                End If

                ' With no VLAN list the table is emptied and the panels get Nothing as their list.
                If .etx_comm.vlans Is Nothing Then
                    Me.dgVLANTable.Rows.Clear()
                    vlans = Nothing
                Else
                    vlans = New UInt16(.etx_comm.vlans.Length - 1) {}

                    'Create all rows if necesary
                    If Not Me.dgVLANTable.Rows.Count = .etx_comm.vlans.Length Then
                        'Reset rows
                        Me.dgVLANTable.Rows.Clear()
                        ' Rows are rebuilt only when the count differs; otherwise the existing
                        ' rows are overwritten in place below.
                        Me.dgVLANTable.Rows.Add(.etx_comm.vlans.Length)
                    End If
                    'Update all rows
                    For i = 0 To .etx_comm.vlans.Length - 1
                        With .etx_comm.vlans(i)
                            ' Cell order is index, VLAN id, then memberships A, B, X, MCU and DSP,
                            ' matching the order btnAddOrRemoveVLAN_Click uses for new rows.
                            Me.dgVLANTable.Rows(i).SetValues(.table_index, .vlan_id, .port_A_member, .port_B_member, .port_X_member, .port_MCU_member, .port_DSP_member)
                            vlans(i) = .vlan_id
                        End With
                    Next

                End If

                For j = 0 To 4
                    ' The list is set before the port config, so each panel can offer the port's
                    ' default VLAN when its config is loaded.
                    Me.port_forms(j).SetVlanList(vlans)
                    Me.port_forms(j).SetPortConfig(Me.neo.NeoConfig.etx_comm.ports(j))
                Next


            End With

            ' Clears the pending-change state, so only an edit made after this reload sets it
            ' again.
            Me.changesDone = False
            Me.groupChanges.Enabled = False
            Me.need2UpdatePanel = False
            Automatico = False
        End If

    End Sub

End Class
