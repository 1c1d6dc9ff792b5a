' A dialog that shows and manages the extension devices linked to a master device object passed in
' by the caller. Timer1 polls that object: once its data_On_Date event has set updateScreen, the
' next tick rebuilds the device grid and the entry-point combo from neo.NeoConfig.flexnetSlaves.
' Buttons send discover, unlink, entry-point, import and export commands through the same object,
' and each one first checks Iniciado and a live connection. When the link monitor is checked, the
' form opens a separate connection to each extension, and TimerPingMonitor alternates between
' requesting monitor counters and reading them back into dgFlexLinkMonitor. Closing the form
' closes and disposes those extra connections and the slave info table.
Imports System.ComponentModel
Imports System.Net
Imports MELDAREL.Device


Public Class formFlexnetMaster
    ''' <summary>
    ''' Device connection supplied by the constructor; WithEvents lets EventDataOnDate receive its
    ''' data_On_Date notifications.
    ''' </summary>
    Private WithEvents neo As NEO240EN
    ''' <summary>
    ''' Set as the last step of the constructor; the handlers that talk to the device test it, so
    ''' events raised while the designer controls are being built do nothing.
    ''' </summary>
    Private Iniciado As Boolean

    Private Sub formLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' parentLoc is set in the constructor before Load runs, so the dialog opens offset from
        ' the caller: a caller at (100,100) gives (120,140).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()

    End Sub


    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' True while Timer1 rewrites the grid and combo, so comboECIEntry_SelectedIndexChanged does
    ''' not send a programmatic selection back to the device; the import, export and create buttons
    ''' also refuse to run while it is set.
    ''' </summary>
    Private Automatico As Boolean
    ''' <summary>
    ''' Only the extra per-extension connections opened by the link monitor and the slave info table
    ''' are closed and disposed here; the neo object passed in stays open.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles Me.FormClosing
        If neoExtensions IsNot Nothing Then
            For Each link In neoExtensions
                link.pClose()
                link.Dispose()
            Next
            neoExtensions = Nothing
        End If

        If slaveInfo IsNot Nothing Then
            slaveInfo.Dispose()
            slaveInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' With the range box checked, the two text boxes bound the search; otherwise the device's own
    ''' default discovery is requested.
    ''' </summary>
    Private Sub btnDiscover_Click(sender As System.Object, e As System.EventArgs) Handles btnDiscover.Click
        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        If Me.CheckBoxIpRank.Checked Then
            neo.foSetLaunchFlexnetDiscover(Me.textIPFrom.Text, Me.textIPTo.Text)
        Else
            neo.foSetLaunchFlexnetDiscover()
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and sender decides which command is sent.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnlink.Click, btnUnlinkAll.Click
        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        If Me.dgFlexDevices.Rows.Count <= 0 Then Exit Sub

        If sender.Equals(btnUnlink) Then
            If Me.dgFlexDevices.SelectedRows Is Nothing Then Exit Sub
            If Me.dgFlexDevices.SelectedRows.Count <= 0 Then Exit Sub

            ' One byte per selected row, taken from column 0, where Timer1 writes the device id;
            ' CByte throws if that value is not a number from 0 to 255.
            Dim MyArray(0 To dgFlexDevices.SelectedRows.Count - 1) As Byte

            Dim index As Integer = 0
            For Each row In dgFlexDevices.SelectedRows
                MyArray(index) = CByte(row.Cells(0).Value)
                index += 1
            Next

            neo.foSetUnlinkFlexnetDevice(MyArray)
        Else
            neo.foSetUnlinkAllFlexnetDevices()
        End If
    End Sub

    Private Sub btnAddNew_Click(sender As System.Object, e As System.EventArgs) Handles btnAddNew.Click
        ' The add dialog receives the same device object and this form's location so it can place
        ' itself; it is modal, so this form's timers keep running but user input waits.
        Dim formADD As New formFlexnetAddDevice(neo, Me.Location)
        formADD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Set by the device event and cleared by Timer1 after a complete redraw, so the grid is
    ''' rebuilt on a timer tick rather than inside the event handler.
    ''' </summary>
    Private updateScreen As Boolean

    Private Sub EventDataOnDate() Handles neo.data_On_Date
        updateScreen = True
    End Sub

    ''' <summary>
    ''' Time of the last status message; Timer1 blanks the label once 3 seconds have passed since
    ''' then.
    ''' </summary>
    Private dtClearText As Date
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Any exception jumps to theError, which also runs after a normal pass, so Automatico is
        ' reset whether the refresh succeeds or fails.
        On Error GoTo theError

        Static br As Boolean = False

        Dim actualTimer As TimeSpan = Date.Now - dtClearText
        ' This runs before the connection guards, so the status text still clears while the device
        ' is disconnected.
        If actualTimer.TotalSeconds >= 3 Then
            ToolStripStatusLabel1.Text = String.Empty
        End If

        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        ' The grid is only rebuilt once neo.OnDate reports true for the DATAv001234 data version.
        If neo.Connected = False Or neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.DATAv001234) = False Then Exit Sub

        ' The info table refreshes on every tick, whether or not updateScreen is set.
        If slaveInfo IsNot Nothing Then
            slaveInfo.RefreshInfo()
        End If

        If updateScreen = True Then

            Automatico = True

            ' Both counts are zero when there is nothing to show; the grid is cleared and
            ' reallocated only when the counts differ, so an ordinary refresh keeps the current
            ' selection.
            Dim cantFlexLinks As UInt16 = CUShort(If(neo.NeoConfig.flexnetSlaves Is Nothing, 0, neo.NeoConfig.flexnetSlaves.Length))
            Dim DataGridRowCount As UInt16 = CUShort(If(Me.dgFlexDevices.Rows Is Nothing, 0, Me.dgFlexDevices.Rows.Count))

            If DataGridRowCount <> cantFlexLinks Then
                Me.dgFlexDevices.Rows.Clear()
                If cantFlexLinks > 0 Then
                    Me.dgFlexDevices.Rows.Add(cantFlexLinks)
                End If
            End If

            If comboECIEntry.Items.Count <> (2 + cantFlexLinks) Then

                comboECIEntry.Items.Clear()
                comboECIEntry.Items.Add("<none>")
                comboECIEntry.Items.Add("Id 1 (NEO Master)")

                For i As Integer = 1 To cantFlexLinks
                    comboECIEntry.Items.Add("Id " & (i + 1).ToString & " (NEO Extension)")
                Next

            End If

            If neo.NeoConfig.eci.generalEciEntryPoint <= comboECIEntry.Items.Count - 1 Then
                comboECIEntry.SelectedIndex = neo.NeoConfig.eci.generalEciEntryPoint
            Else
                comboECIEntry.SelectedIndex = 0
            End If

            For index As Integer = 0 To cantFlexLinks - 1
                Dim ip As String = neo.NeoConfig.flexnetSlaves(index).IP(0).ToString & "." & _
                                   neo.NeoConfig.flexnetSlaves(index).IP(1).ToString & "." & _
                                   neo.NeoConfig.flexnetSlaves(index).IP(2).ToString & "." & _
                                   neo.NeoConfig.flexnetSlaves(index).IP(3).ToString

                ' Each MAC byte becomes two uppercase hex digits joined by colons, e.g. bytes 0,
                ' 26, 43, 60, 77, 94 give 00:1A:2B:3C:4D:5E.
                Dim mac As String = neo.NeoConfig.flexnetSlaves(index).MAC(0).ToString("X2") & ":" & _
                                     neo.NeoConfig.flexnetSlaves(index).MAC(1).ToString("X2") & ":" & _
                                     neo.NeoConfig.flexnetSlaves(index).MAC(2).ToString("X2") & ":" & _
                                     neo.NeoConfig.flexnetSlaves(index).MAC(3).ToString("X2") & ":" & _
                                     neo.NeoConfig.flexnetSlaves(index).MAC(4).ToString("X2") & ":" & _
                                     neo.NeoConfig.flexnetSlaves(index).MAC(5).ToString("X2")

                ' Shows the first and last output ids with the count in brackets: firstOutputId 9
                ' with 8 outputs gives "9 - 16 (8)".
                Dim rango As String = neo.NeoConfig.flexnetSlaves(index).firstOutputId.ToString & " - " & _
                                      (neo.NeoConfig.flexnetSlaves(index).firstOutputId + neo.NeoConfig.flexnetSlaves(index).outputsCount - 1).ToString & _
                                      " (" & neo.NeoConfig.flexnetSlaves(index).outputsCount.ToString & ")"

                With dgFlexDevices.Rows(index)
                    ' The values follow column order; column 0 (id) is read back by
                    ' btnRemove_Click and column 5 (ip) by btnViewDevConfig_Click.
                    .SetValues(neo.NeoConfig.flexnetSlaves(index).id, _
                               neo.NeoConfig.flexnetSlaves(index).modelo, _
                               neo.NeoConfig.flexnetSlaves(index).serial, _
                               neo.NeoConfig.flexnetSlaves(index).so_ver, _
                               neo.NeoConfig.flexnetSlaves(index).ap_ver, _
                               ip, _
                               mac, _
                               rango)
                End With

                ' Devices flagged missing are drawn red even when selected; the others are set
                ' back to black on white, so a device that returns loses its red.
                If neo.NeoConfig.flexnetSlaves(index).missing Then
                    For Each cell In dgFlexDevices.Rows(index).Cells
                        cell.Style.ForeColor = Color.Red
                        cell.Style.SelectionForeColor = Color.Red
                    Next
                Else
                    For Each cell In dgFlexDevices.Rows(index).Cells
                        cell.Style.ForeColor = Color.Black
                        cell.Style.SelectionForeColor = Color.White
                    Next
                End If

            Next index

            ' Cleared only after every row is written; if an error jumps to theError the flag
            ' stays set and the next tick tries again.
            updateScreen = False
            ShowMessage("Data updated")

        End If

theError:
        br = False
        Automatico = False

    End Sub

    ''' <summary>
    ''' Restarts the 3-second window after which Timer1 blanks the label.
    ''' </summary>
    Private Sub ShowMessage(text As String)
        ToolStripStatusLabel1.Text = text
        dtClearText = Date.Now
    End Sub

    ''' <summary>
    ''' Shows details for the device chosen in dgFlexDevices inside GroupBoxExtraInfo; refreshed by
    ''' Timer1 and disposed when the form closes.
    ''' </summary>
    Private slaveInfo As myFlexnetSlaveInfoTable
    Private sfd As SaveFileDialog
    Private ofd As OpenFileDialog
    Private parentLoc As Point

    ''' <summary>
    ''' Every field is assigned before Iniciado is set, so handlers that fire during setup exit
    ''' early.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        sfd = SaveFileDialog1
        ofd = New OpenFileDialog
        slaveInfo = New myFlexnetSlaveInfoTable(GroupBoxExtraInfo, Point.Empty)
        ' One max-error slot per monitor column, 34 in all, indexed by the master's link number.
        ReDim PING_MONITOR_MAX_ERRORS(PING_MONITOR_MAX_DEV - 1)
        ' Column1 from the designer serves as the template; 33 more columns are added in its
        ' style, one for each possible device.
        For count As Integer = 1 To PING_MONITOR_MAX_DEV - 1
            dgFlexLinkMonitor.Columns.Add(New DataGridViewTextBoxColumn With {.DefaultCellStyle = Column1.DefaultCellStyle, .MinimumWidth = Column1.MinimumWidth})
        Next
        ' Rows 0 to S_TX_BRO, which is 11, so each row constant below names an existing row; no
        ' code here writes row 0.
        dgFlexLinkMonitor.RowCount = S_TX_BRO + 1
        ' Forces the first Timer1 tick to fill the grid without waiting for a device event.
        updateScreen = True
        Iniciado = True
    End Sub

    Private Sub btnViewDevConfig_Click(sender As System.Object, e As System.EventArgs) Handles btnViewDevConfig.Click
        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        Dim ip As String = String.Empty

        ' Column 5 holds the IP text written by Timer1; with no selection the address stays empty
        ' and the info table is disconnected.
        If dgFlexDevices.Rows.Count > 0 And dgFlexDevices.SelectedRows.Count > 0 Then
            ip = dgFlexDevices.SelectedRows(0).Cells(5).Value
        End If

        If ip.Length <= 0 Then
            slaveInfo.Disconnect()
        Else
            slaveInfo.Connect(ip)
        End If
    End Sub

    Private Sub dgFlexDevices_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFlexDevices.CellDoubleClick
        ' A double-click reuses the button logic; that handler ignores its arguments, so passing
        ' Nothing is enough.
        btnViewDevConfig_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Discover stays enabled when no range is used; with a range, both addresses must pass
    ''' CheckValidIp.
    ''' </summary>
    Private Sub CheckBoxIpRank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxIpRank.CheckedChanged
        PanelIpRank.Enabled = CheckBoxIpRank.Checked
        btnDiscover.Enabled = IIf((CheckBoxIpRank.Checked = False) Or _
                                  (CheckValidIp(textIPFrom.Text) = True And _
                                   CheckValidIp(textIPTo.Text) = True), _
                                  True, False)
    End Sub

    ''' <summary>
    ''' Shared by both text boxes, and both are recoloured on every change, so each box always
    ''' reflects its own validity.
    ''' </summary>
    Private Sub textIPFrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textIPFrom.TextChanged, textIPTo.TextChanged
        Dim validEntry As Boolean = True

        If CheckValidIp(textIPFrom.Text) Then
            textIPFrom.ForeColor = Color.Black
        Else
            textIPFrom.ForeColor = Color.Red
            validEntry = False
        End If

        If CheckValidIp(textIPTo.Text) Then
            textIPTo.ForeColor = Color.Black
        Else
            textIPTo.ForeColor = Color.Red
            validEntry = False
        End If

        btnDiscover.Enabled = IIf(CheckBoxIpRank.Checked = False Or _
                                  validEntry = True, True, False)
    End Sub

    Private Sub comboECIEntry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboECIEntry.SelectedIndexChanged
        ' Automatico blocks this while Timer1 sets SelectedIndex, so only a user's choice is
        ' written; the index is sent as is (0 none, 1 master, 2 and up the extensions).
        If (Iniciado = False) Or (Automatico = True) Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        neo.foSetGeneralECIEntryPoint(CUShort(comboECIEntry.SelectedIndex), False)
    End Sub

    Private Sub btnExportConfig_Click(sender As System.Object, e As System.EventArgs) Handles btnExportConfig.Click
        If (Iniciado = False) Or (Automatico = True) Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        ' Offered as the default name; the user may still change it in the dialog.
        sfd.FileName = "flex_cfg.bin"
        If sfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Writes the extension table currently held in the device configuration to the chosen
            ' file.
            neo.fEncodeFlexnetConfig(neo.NeoConfig.flexnetSlaves, sfd.FileName)
        End If
    End Sub

    Private Sub btnImportConfig_Click(sender As System.Object, e As System.EventArgs) Handles btnImportConfig.Click
        If (Iniciado = False) Or (Automatico = True) Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        If ofd.ShowDialog = DialogResult.OK Then
            neo.foImportFlexnetConfiguration(ofd.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Builds a table of numTestSlavesCount made-up extensions on the master's subnet and writes it
    ''' to a file; nothing is sent to the device.
    ''' </summary>
    Private Sub btnCreateFlexnet_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateFlexnet.Click
        If (Iniciado = False) Or (Automatico = True) Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        ' Host numbers start at 10 and move up by one to avoid the master's own address: master
        ' x.y.z.11 with 3 extensions gives .10, .12 and .13.
        Dim incrementIpValue As UInt16 = 10

        If sfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim ScanTo As String() = New String((numTestSlavesCount.Value - 1)) {}
            Dim model As NEO240EN.NEO_DEVICE_MODELS() = New NEO240EN.NEO_DEVICE_MODELS((numTestSlavesCount.Value - 1)) {}
            Dim ipStart As String = neo.NeoConfig.ethConfig.ip(0).ToString & "." & _
                                    neo.NeoConfig.ethConfig.ip(1).ToString & "." & _
                                    neo.NeoConfig.ethConfig.ip(2).ToString & "."

            Dim ipFrom As String = neo.NeoConfig.ethConfig.ip(0).ToString & "." & _
                                   neo.NeoConfig.ethConfig.ip(1).ToString & "." & _
                                   neo.NeoConfig.ethConfig.ip(2).ToString & "." & _
                                   neo.NeoConfig.ethConfig.ip(3).ToString

            For i As Integer = 0 To (ScanTo.Length - 1)
                If String.Compare(ipStart & (i + incrementIpValue).ToString, ipFrom) = 0 Then
                    incrementIpValue += 1
                End If
                ScanTo(i) = ipStart & (i + incrementIpValue).ToString
                If i Mod 2 Then
                    model(i) = NEO240EN.NEO_DEVICE_MODELS.NEO8120E_REV1
                Else
                    model(i) = NEO240EN.NEO_DEVICE_MODELS.NEO8120E_REV1
                End If
            Next i

            Dim slaves As NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO() = CreateTestFlexnetTable(ScanTo, model)
            neo.fEncodeFlexnetConfig(slaves, sfd.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs, then builds one entry per address with ids counting up from 2 and
    ''' back-to-back output ranges starting at 9; it returns Nothing for empty or mismatched arrays,
    ''' an unknown model, an unparsable address or any runtime error.
    ''' </summary>
    Private Function CreateTestFlexnetTable(ByRef slavesIp As String(),
                                            ByVal slavesModel As NEO240EN.NEO_DEVICE_MODELS()) As NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO()
        On Error GoTo theError

        If slavesIp Is Nothing Then Return Nothing
        If slavesModel Is Nothing Then GoTo theError
        If slavesIp.Length <> slavesModel.Length Or slavesIp.Length <= 0 Then GoTo theError

        ' The empty branches accept the four listed models; any other value aborts.
        For Each model In slavesModel
            If model = NEO240EN.NEO_DEVICE_MODELS.NEO8120E_REV1 Then
            ElseIf model = NEO240EN.NEO_DEVICE_MODELS.NEO4250E Then
            ElseIf model = NEO240EN.NEO_DEVICE_MODELS.NEO4250E_020 Then
            ElseIf model = NEO240EN.NEO_DEVICE_MODELS.NEO2500E Then
            Else
                GoTo theError
            End If
        Next

        Dim tempIp As IPAddress = Nothing
        For Each ip As String In slavesIp
            If IPAddress.TryParse(ip, tempIp) = False Then GoTo theError
        Next

        Dim slaves As NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO() = New NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO(0 To (slavesIp.Length - 1)) {}

        'configuro un slave como modelo y luego lo voy pasando en la tabla adaptando los parametros que son unicos
        Dim patternSlave As NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO
        ' Ids start at 2, which matches the combo, where Id 1 is the master and the extensions
        ' follow from Id 2.
        patternSlave.id = CByte(2)
        patternSlave.firstOutputId = CUShort(9)
        patternSlave.IP = New Byte(0 To 3) {}
        patternSlave.Gateway = New Byte(0 To 3) {}
        patternSlave.Submask = New Byte(0 To 3) {}
        patternSlave.MAC = New Byte(0 To 5) {}

        ' Worked case: models with 8, 4 and 2 outputs get ids 2, 3 and 4 and firstOutputId 9, 17
        ' and 21.
        For count As Integer = 0 To (slavesIp.Length - 1)
            If slavesModel(count) = NEO240EN.NEO_DEVICE_MODELS.NEO8120E_REV1 Then
                patternSlave.outputsCount = CUShort(8)
                patternSlave.modelo = "NEO8120E"
            ElseIf slavesModel(count) = NEO240EN.NEO_DEVICE_MODELS.NEO4250E Then
                patternSlave.outputsCount = CUShort(4)
                patternSlave.modelo = "NEO4250E"
            ElseIf slavesModel(count) = NEO240EN.NEO_DEVICE_MODELS.NEO4250E_020 Then
                patternSlave.outputsCount = CUShort(4)
                patternSlave.modelo = "NEO4250E"
            ElseIf slavesModel(count) = NEO240EN.NEO_DEVICE_MODELS.NEO2500E Then
                patternSlave.outputsCount = CUShort(2)
                patternSlave.modelo = "NEO2500E"
            End If

            Dim ipStr As String = slavesIp(count).Trim

            ' Splits the already validated dotted address one byte at a time; Gateway, Submask and
            ' MAC are never set, so they stay zero.
            For ipByteCount As Integer = 0 To 3
                If ipByteCount < 3 Then
                    Byte.TryParse(ipStr.Substring(0, ipStr.IndexOf(".")), patternSlave.IP(ipByteCount))
                    ipStr = ipStr.Substring(ipStr.IndexOf(".") + 1)
                Else
                    Byte.TryParse(ipStr, patternSlave.IP(ipByteCount))
                End If
            Next

            ' New arrays for each entry, because assigning the pattern's arrays would only share
            ' references that the next pass overwrites.
            slaves(count).IP = New Byte(0 To 3) {}
            slaves(count).Gateway = New Byte(0 To 3) {}
            slaves(count).Submask = New Byte(0 To 3) {}
            slaves(count).MAC = New Byte(0 To 5) {}

            Array.Copy(patternSlave.IP, slaves(count).IP, 4)
            Array.Copy(patternSlave.Gateway, slaves(count).Gateway, 4)
            Array.Copy(patternSlave.Submask, slaves(count).Submask, 4)
            Array.Copy(patternSlave.MAC, slaves(count).MAC, 6)

            slaves(count).id = patternSlave.id
            slaves(count).modelCode = slavesModel(count)
            slaves(count).modelo = patternSlave.modelo
            slaves(count).outputsCount = patternSlave.outputsCount
            slaves(count).firstOutputId = patternSlave.firstOutputId

            ' Advances the pattern, so the next entry starts right after this one's outputs.
            patternSlave.id += CByte(1)
            patternSlave.firstOutputId = CUShort(patternSlave.firstOutputId + patternSlave.outputsCount)

        Next

        Return slaves

theError:
        Return Nothing
    End Function

    ''' <summary>
    ''' Number of monitor columns; the data loops write to columns 1 and up, one per link or
    ''' extension.
    ''' </summary>
    Private Const PING_MONITOR_MAX_DEV As Integer = 34
    ''' <summary>
    ''' Highest ping error count seen for each master link since the last reset; shown in row 2.
    ''' </summary>
    Private PING_MONITOR_MAX_ERRORS As UInt16()

    ''' <summary>
    ''' Row numbers in dgFlexLinkMonitor: M_ rows hold the master's per-link counters, S_ rows hold
    ''' each extension's own counters; TimerPingMonitor_Tick uses the same numbers as literals.
    ''' </summary>
    Private Const M_PING_ERROR As Integer = 1
    Private Const M_PING_ERROR_MAX As Integer = 2
    Private Const M_RX_UNI As Integer = 3
    Private Const M_RX_BRO As Integer = 4
    Private Const M_TX_UNI As Integer = 5
    Private Const M_TX_BRO As Integer = 6

    Private Const S_PING_ERROR As Integer = 7
    Private Const S_RX_UNI As Integer = 8
    Private Const S_RX_BRO As Integer = 9
    Private Const S_TX_UNI As Integer = 10
    Private Const S_TX_BRO As Integer = 11

    ''' <summary>
    ''' Extra connections, one per configured extension, that exist only while the link monitor is
    ''' checked.
    ''' </summary>
    Private neoExtensions As NEO240EN()
    Private Sub CheckPingMonitor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckLinkMonitor.CheckedChanged
        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub

        ' The monitor group takes the place of the extra-info group.
        GroupBoxExtraInfo.Visible = Not (CheckLinkMonitor.Checked)

        If CheckLinkMonitor.Checked Then
            GroupPingMonitor.Visible = True
            GroupPingMonitor.BringToFront()

            TimerPingMonitor.Start()

            ' Blanks the current and maximum ping error rows before new data arrives.
            For count As Integer = 1 To PING_MONITOR_MAX_DEV - 1
                dgFlexLinkMonitor.Rows(1).Cells(count).Value = String.Empty
                dgFlexLinkMonitor.Rows(2).Cells(count).Value = String.Empty
            Next

            If neo.NeoConfig.flexnetSlaves IsNot Nothing Then
                ' Indices match flexnetSlaves, so extension i fills column i + 1 of the extension
                ' rows.
                ReDim neoExtensions(0 To (neo.NeoConfig.flexnetSlaves.Length - 1))
                For Index As Integer = 0 To (neo.NeoConfig.flexnetSlaves.Length - 1)
                    Dim ip As String = neo.NeoConfig.flexnetSlaves(Index).IP(0).ToString & "." & _
                    neo.NeoConfig.flexnetSlaves(Index).IP(1).ToString & "." & _
                    neo.NeoConfig.flexnetSlaves(Index).IP(2).ToString & "." & _
                    neo.NeoConfig.flexnetSlaves(Index).IP(3).ToString
                    neoExtensions(Index) = New NEO240EN
                    neoExtensions(Index).foConnect(ip, 60000, False) ' port=60000 === WARNING!!!
                Next
            End If
        Else
            TimerPingMonitor.Stop()
            GroupPingMonitor.Visible = False
            ' Each extra connection is closed, disposed and released, so checking the box again
            ' opens new ones.
            If neoExtensions IsNot Nothing Then
                For count As Integer = 0 To (neoExtensions.Length - 1)
                    neoExtensions(count).pClose()
                    neoExtensions(count).Dispose()
                    neoExtensions(count) = Nothing
                Next
                neoExtensions = Nothing
            End If
        End If

        ' Realizo el reset a los errores y estadisticos que mantiene el neoflexlink
        btnResetStats_Click(Nothing, Nothing)
    End Sub

    Private Sub btnResetStats_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetStats.Click
        ' Realizo el reset a los errores y estadisticos que mantiene el neoflexlink

        If PING_MONITOR_MAX_ERRORS Is Nothing Then Exit Sub

        ' Zeroes the locally tracked maximums, then asks the master and every connected extension
        ' to clear their own counters.
        For count As Integer = 0 To (PING_MONITOR_MAX_ERRORS.Length - 1)
            PING_MONITOR_MAX_ERRORS(count) = 0
        Next

        neo.foClearFlexnetPingMonitor()

        If neoExtensions IsNot Nothing Then
            For Each extension In neoExtensions
                If extension.Connected Then extension.foClearFlexnetPingMonitor()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Besides TryParse, three dots and at least 7 characters are required, because
    ''' IPAddress.TryParse also accepts shorter forms such as a single number.
    ''' </summary>
    Private Function CheckValidIp(ByVal ipText As String) As Boolean
        Dim ip As IPAddress = Nothing
        If ipText Is Nothing Then Return False
        If ipText.Length < 7 Then Return False
        If ipText.Split(New Char() {"."c}).Length - 1 <> 3 Then Return False
        If IPAddress.TryParse(ipText, ip) = False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Runs a two-tick cycle: one tick sends monitor requests to the master and to each connected
    ''' extension, and the next reads their replies into the grid; ljSendLink flips at theError
    ''' after each pass.
    ''' </summary>
    Private Sub TimerPingMonitor_Tick(sender As System.Object, e As System.EventArgs) Handles TimerPingMonitor.Tick
        On Error GoTo theError

        Static ljDataReceived As Boolean = False
        Static ljSendLink As Boolean = True

        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub

        ' ljDataReceived stays True for the length of a pass, so a tick that arrives during one
        ' returns at once.
        If ljDataReceived = True Then Exit Sub

        Dim ljwork As NEO240EN.sNEO240EN_FLEXNET_LINK_MONITOR_NODE()

        ljwork = Nothing
        ljDataReceived = True

        If ljSendLink Then
            neo.foGetFlexLinkMonitor()

            If neoExtensions IsNot Nothing Then
                For Each link In neoExtensions
                    If link.Connected = True Then
                        link.foGetFlexLinkMonitor()
                    End If
                Next
            End If


        Else
            ' The master returns one node per link; node n fills column n + 1 of rows 1 to 6.
            neo.foGetFlexLinkMonitorReadback(ljwork)
            ' fill master's extensions working table
            If ljwork IsNot Nothing Then
                For count As Integer = 0 To (ljwork.Length - 1)
                    dgFlexLinkMonitor.Rows(1).Cells(count + 1).Value = ljwork(count).pingErr.ToString


                    ' Keeps the largest ping error count seen for this link until
                    ' btnResetStats_Click zeroes it.
                    If ljwork(count).pingErr > PING_MONITOR_MAX_ERRORS(count) Then
                        PING_MONITOR_MAX_ERRORS(count) = ljwork(count).pingErr
                    End If

                    dgFlexLinkMonitor.Rows(2).Cells(count + 1).Value = PING_MONITOR_MAX_ERRORS(count).ToString
                    dgFlexLinkMonitor.Rows(3).Cells(count + 1).Value = ljwork(count).rxUni.ToString
                    dgFlexLinkMonitor.Rows(4).Cells(count + 1).Value = ljwork(count).rxBro.ToString
                    dgFlexLinkMonitor.Rows(5).Cells(count + 1).Value = ljwork(count).txUni.ToString
                    dgFlexLinkMonitor.Rows(6).Cells(count + 1).Value = ljwork(count).txBro.ToString
                Next
            End If

            If neoExtensions IsNot Nothing Then
                For Extensions As Integer = 0 To (neoExtensions.Length - 1)

                    ' ljwork is reused for each extension; only its first node is shown, in rows 7
                    ' to 11, and a device with no data keeps its old values.
                    neoExtensions(Extensions).foGetFlexLinkMonitorReadback(ljwork)
                    If ljwork Is Nothing Then
                        GoTo nextDevice
                    ElseIf ljwork.Length < 1 Then
                        GoTo nextDevice
                    End If

                    dgFlexLinkMonitor.Rows(7).Cells(Extensions + 1).Value = ljwork(0).pingErr.ToString

                    dgFlexLinkMonitor.Rows(8).Cells(Extensions + 1).Value = ljwork(0).rxUni.ToString
                    dgFlexLinkMonitor.Rows(9).Cells(Extensions + 1).Value = ljwork(0).rxBro.ToString
                    dgFlexLinkMonitor.Rows(10).Cells(Extensions + 1).Value = ljwork(0).txUni.ToString
                    dgFlexLinkMonitor.Rows(11).Cells(Extensions + 1).Value = ljwork(0).txBro.ToString
nextDevice:
                Next
            End If

        End If

' Reached after a normal pass as well as after an error, so the phase flips and the re-entry guard
' is released.
theError:

        ljSendLink = Not (ljSendLink)
        ljDataReceived = False

    End Sub
End Class
