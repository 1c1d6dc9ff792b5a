''' <summary>
''' Windows form that shows and edits the ACSI device configuration held by a connected NEO240EN
''' object. It has an installed-devices grid, a discovered-devices grid, an 8 by 8 grid of zone
''' combos for one board's buttons, and a firmware-file list with context menus for firmware
''' transfer. Timer1 polls the device. When need2UpdatePanel is set, the device's ACSI data is
''' current and no combo edits are pending, UpdatePanel rebuilds both grids with their selections
''' restored, and UpdateBoardConfigOnPanel then loads the selected device and board into the combos.
''' Automatico is raised around every programmatic fill, so change handlers ignore those events and
''' only user edits set changesDone. Edits, sends and firmware actions go to neo's fo* methods, and
''' the grids are redrawn from neo.NeoConfig only on a later refresh.
''' </summary>
Public Class formAcsiDevices

    ''' <summary>
    ''' WithEvents lets OnDateEvent and FileTransferOK handle neo's data_On_Date and
    ''' udp_file_transfer_ok events.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN

    ''' <summary>
    ''' Screen position given by the caller; formLoad offsets the window from it.
    ''' </summary>
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' The index in this array equals the device type value: UpdatePanel looks up
        ' typeText(CInt(acsi.type)) and dgInstalled_CellValueChanged maps text back with
        ' Array.IndexOf, so the order must match the device's type numbering.
        typeText = {"<none>", "MPS8Z", "Fire Panel"}
        colType.Items.AddRange(typeText)
        ' Combos de zonas: combosZn(zone slot)(button), en la columna slot + 1 y la fila button + 1
        combosZn = New ArrayList
        ' The combos start empty; FillCombosForButtons later gives each one 129 entries, so a
        ' combo's SelectedIndex is directly the zone number, with 0 meaning none.
        For zone As Integer = 0 To 7
            combosZn.Add(New ArrayList)
            For btn As Integer = 0 To 7
                Dim combo As New ComboBox
                combo.DropDownStyle = ComboBoxStyle.DropDownList
                combo.Dock = DockStyle.Fill
                combo.Margin = New Padding(0)
                ' All 64 combos share one handler, which relies on Automatico to tell user edits
                ' from programmatic ones.
                AddHandler combo.SelectedIndexChanged, AddressOf comboBox_SelectedIndexChanged
                tableButtons.Controls.Add(combo, zone + 1, btn + 1)
                combosZn(zone).Add(combo)
            Next
        Next
        ' combosZn1 aliases the first zone column's list and serves only as a sample to decide
        ' whether the combos still need filling.
        combosZn1 = combosZn(0)
        ' Forces a full rebuild on the first timer tick where the device is connected and its ACSI
        ' data is current.
        need2UpdatePanel = True
        ' Set last, so any handler raised while the controls and combos are being built exits on
        ' the Not Iniciado check.
        Iniciado = True
    End Sub

    ' Variables
    Private Iniciado As Boolean
    ''' <summary>
    ''' True while code is filling grids or combos itself; handlers then either exit or, in the
    ''' combo handler, clear changesDone.
    ''' </summary>
    Private Automatico As Boolean
    ''' <summary>
    ''' Request for a full rebuild, acted on by Timer1_Tick; it is cleared only when UpdatePanel
    ''' reaches its end without an error.
    ''' </summary>
    Private need2UpdatePanel As Boolean
    ''' <summary>
    ''' True after a user changes a zone combo. While set, the timer skips refreshes so unsent edits
    ''' are not overwritten; it is cleared by a successful send, by Discard, or by picking another
    ''' board.
    ''' </summary>
    Private changesDone As Boolean
    ''' <summary>
    ''' Time of the last ShowMessage call; the timer blanks the status text once this is 3 seconds
    ''' old.
    ''' </summary>
    Private lastMessage As DateTime

    ' Combos
    Private combosZn As ArrayList      'Variable que almacena todo
    Private combosZn1 As ArrayList
    Private combosZn2 As ArrayList
    Private combosZn3 As ArrayList
    Private combosZn4 As ArrayList
    Private combosZn5 As ArrayList
    Private combosZn6 As ArrayList
    Private combosZn7 As ArrayList
    Private combosZn8 As ArrayList


    Private typeText() As String

    ' Methods
    Private Sub formLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Centramos la ventana
        Me.Location = parentLoc + New Size(20, 40)

        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' One handler serves all three back buttons.
    ''' </summary>
    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click, btnBack2.Click, btnBack3.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub UpdateBoardConfigOnPanel()

        If Not Iniciado OrElse neo Is Nothing OrElse Not neo.Connected OrElse neo.NeoConfig.acsi.devices Is Nothing Then GoTo SinConfiguracion

        ' Rellenamos combo con lo instalado
        listInstalledBoards.Items.Clear()
        ' Placeholder kept if no device matches; the matching loop below replaces it.
        listInstalledBoards.Items.Add("<none>")

        If listInstalled.Items Is Nothing OrElse listInstalled.Items.Count <= 0 OrElse _
            listBoards.Items Is Nothing OrElse listBoards.Items.Count <= 0 Then GoTo SinConfiguracion

        If (listInstalled.SelectedItems Is Nothing OrElse listInstalled.SelectedItems.Count <= 0) Then GoTo SinConfiguracion

        ' Miramos el ACSI seleccionado
        Dim bFound As Boolean = False
        ' The lowest digit from 1 to 8 found in the selected text wins, e.g. "Addr 3" tries "1"
        ' and "2", matches "3", and gives acsi = 3.
        Dim acsi As Byte = 1
        Dim sSearch As String = ""
        Do While acsi <= 8
            sSearch = acsi.ToString
            If listInstalled.SelectedItem.ToString.Contains(sSearch) Then
                bFound = True
                Exit Do
            End If
            acsi += 1
        Loop
        If Not bFound Then GoTo SinConfiguracion

        ' Miramos si lo tenemos instalado
        If neo.NeoConfig.acsi.devices IsNot Nothing Then

            For Each device As MELDAREL.Device.NEO240EN.sNEO240EN_ACSI_DEVICES_TABLE_INFO In neo.NeoConfig.acsi.devices

                ' The device is matched by its addr field here, while the board data below is read
                ' by list position acsi - 1.
                If device.addr = acsi Then

                    'Tenemos este fulano instalado, rellenamos las boards que llevamos
                    listInstalledBoards.Items.Clear()
                    ' bFound is reused to track whether this device has any board present.
                    bFound = False

                    If device.mainBoard.present Then
                        listInstalledBoards.Items.Add("Main board")
                        bFound = True
                    End If

                    ' Extension boards are labelled from their index, "Extension 0" to "Extension
                    ' 7", which is the text the board search below parses.
                    For iExt As Integer = 0 To 7
                        If device.extBoard(iExt).present Then
                            listInstalledBoards.Items.Add("Extension " & iExt.ToString)
                            bFound = True
                        End If
                    Next

                    If Not bFound Then listInstalledBoards.Items.Add("<none>")
                End If
            Next
        End If


        ' Miramos la board seleccionada
        If (listBoards.SelectedItems Is Nothing OrElse listBoards.SelectedItems.Count <= 0) Then GoTo SinConfiguracion

        ' Board 0 is the main board (text "Main"), and boards 1 to 8 are extBoard(board - 1),
        ' found by the digit board - 1. For example, "Extension 2" fails on "Main", "0" and "1",
        ' then matches "2" at board 3, which reads extBoard(2).
        Dim board As Byte = 0
        Do While board <= 8
            If board = 0 Then
                sSearch = "Main"
            Else
                sSearch = (board - 1).ToString
            End If
            If listBoards.SelectedItem.ToString.Contains(sSearch) Then
                bFound = True
                Exit Do
            End If
            board += 1
        Loop
        If Not bFound Then GoTo SinConfiguracion

        ' Code
        If acsi = 0 Or acsi > neo.NeoConfig.acsi.devices.Count OrElse board > neo.NeoConfig.acsi.devices(acsi - 1).extBoard.Count Then GoTo SinConfiguracion

        Dim boardInfo As MELDAREL.Device.NEO240EN.sNEO240EN_ACSI_BOARD

        If board = 0 Then
            boardInfo = neo.NeoConfig.acsi.devices(acsi - 1).mainBoard
        Else
            boardInfo = neo.NeoConfig.acsi.devices(acsi - 1).extBoard(board - 1)
        End If

        ' Set so the SelectedIndex writes below do not count as user edits.
        Automatico = True

        ' Miramos si hay que rellenarle los elementos
        Dim rellenar2 As Boolean = False
        ' Filled combos hold 129 items, so fewer than 5 in any first-column combo means the set
        ' was never filled.
        For Each combo In combosZn1
            If combo.Items.Count < 5 Then
                rellenar2 = True
                Exit For
            End If
        Next

        ' Filling resets every combo to index 0, so it has to run before the stored zones are
        ' applied.
        If rellenar2 Then FillCombosForButtons()


        ' The outer loop runs over buttons and the inner over zone slots, matching
        ' combosZn(slot)(button). For example, zoneId(2) = 5 for button 4 selects "Zone 5" in the
        ' combo at column 3, row 5. A zone id not below the item count is skipped, and that combo
        ' keeps its previous selection.
        For iBtn As Integer = 0 To 7
            If Not boardInfo.btn(iBtn).zoneId Is Nothing Then
                For zone As Integer = 0 To 7
                    If boardInfo.btn(iBtn).zoneId(zone) < combosZn(zone)(iBtn).Items.Count Then
                        combosZn(zone)(iBtn).SelectedIndex = boardInfo.btn(iBtn).zoneId(zone)
                    End If
                Next
            End If
        Next

        Automatico = False
        Exit Sub

' Reached whenever there is no connection, no selection or no matching device or board.
SinConfiguracion:
        ' Llenamos todas las combos con lo mismo
        Automatico = True

        ' Miramos si hay que rellenarle los elementos
        Dim rellenar As Boolean = False
        For Each combo In combosZn1
            If combo.Items.Count < 5 Then
                rellenar = True
                Exit For
            End If
        Next

        If rellenar Then FillCombosForButtons()

        For Each a As ArrayList In combosZn
            For Each combo In a
                combo.SelectedIndex = 0
            Next
        Next

        Automatico = False
    End Sub

    Private Sub UpdatePanel()
        ' The Static flag is kept across calls on this form and stops a second rebuild from
        ' starting while one is running.
        Static actualizando As Boolean = False

        If Not Iniciado Then Exit Sub

        ' Rebuilds only from ACSI data the device reports as current; otherwise the flag stays set
        ' for a later tick.
        If neo Is Nothing OrElse Not neo.Connected OrElse Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG) Then Exit Sub

        Dim strFwNextVer As String = String.Empty

        If actualizando Then Exit Sub

        actualizando = True
        Automatico = True
        ' A failing step jumps to L0, which releases both flags; need2UpdatePanel stays set, so the
        ' next tick tries again.
        On Error GoTo L0


        ' Guardamos los valores seleccionados
        Dim selColumn As Integer = 0      ' Ponemos las primeras dos columnas SIEMPRE
        Dim selRow As Integer = 0
        Dim selExternalId As String = ""
        Dim selDiscoveredAddr() As Byte = Nothing
        ' The selections are captured before the grids are cleared so they can be restored after
        ' the rows are re-added.
        If dgInstalled.SelectedCells IsNot Nothing AndAlso dgInstalled.SelectedCells.Count > 0 Then
            selColumn = dgInstalled.SelectedCells(0).ColumnIndex
            selRow = dgInstalled.SelectedCells(0).RowIndex
        End If

        If dgDiscovered.SelectedRows IsNot Nothing Then

            ' With no selected rows this creates an empty array, which the Length > 0 check later
            ' skips.
            ReDim selDiscoveredAddr(dgDiscovered.SelectedRows.Count - 1)

            For index As Integer = 0 To dgDiscovered.SelectedRows.Count - 1
                selDiscoveredAddr(index) = dgDiscovered.SelectedRows(index).Cells(0).Value
            Next
        End If

        '   Idem para lista de Installed
        If listInstalled.Items IsNot Nothing AndAlso listInstalled.SelectedItem IsNot Nothing Then selExternalId = listInstalled.SelectedItem.ToString

        ' Borramos las dos tablas
        dgInstalled.Rows.Clear()
        dgDiscovered.Rows.Clear()

        '   Idem  para lista de instalados 
        listInstalled.Items.Clear()

        ' Rellenamos THE Table For Installed Boards ------------------------------------------------------------------------------------------------
        Dim bBoardInstalled As Boolean = False
        Dim bBoardInstaling As Boolean = False
        Dim strtypeCombo As String
        If Not neo.NeoConfig.acsi.devices Is Nothing Then

            For Each acsi In neo.NeoConfig.acsi.devices

                ' Seleccionamos el dispositivo
                strtypeCombo = typeText(CInt(acsi.type))

                ' Column order is addr, prio, type, installed, found, missing, conflict,
                ' description; the dgInstalled handlers read cells by these indexes (0, 1, 2, 3
                ' and 7).
                dgInstalled.Rows.Add(acsi.addr, acsi.prio, strtypeCombo, _
                                     acsi.installed, acsi.found, acsi.missing, acsi.conflict, _
                                     acsi.description)

                ' Llenamos la tabla de los instalados
                If acsi.installed Then listInstalled.Items.Add("Addr " & acsi.addr.ToString)

            Next
        End If

        'Se comprueba si hay instalado alguno
        If listInstalled.Items.Count = 0 Then
            ' The placeholder contains no digit 1 to 8, so address searches fail on it; the
            ' configuration panel is disabled meanwhile.
            listInstalled.Items.Add("<none>")
            panelDeviceConfig.Enabled = False
        Else
            panelDeviceConfig.Enabled = True
            ' Recuperamos el elemento seleccionado en la combobox de Installed
            If listInstalled.Items.Contains(selExternalId) Then
                ' Restoring the selection raises listInstalled_SelectedIndexChanged, which reloads
                ' the board mapping.
                listInstalled.SelectedItem = selExternalId
            End If
        End If

        '  rellenamos TABLE For discovered Boards   ------------------------------------------------------------------------------------------------
        If Not neo.NeoConfig.acsi.discovered Is Nothing Then
            For Each acsi In neo.NeoConfig.acsi.discovered
                ' Seleccionamos el dispositivo
                strtypeCombo = typeText(CInt(acsi.type))
                strFwNextVer = acsi.fwNextVer

                ' A non-negative fwProgress is appended to the next version, e.g. 40 gives the
                ' version text followed by "   [progress: 40%]".
                If acsi.fwProgress >= 0 Then
                    strFwNextVer = strFwNextVer & "   [progress: " & acsi.fwProgress.ToString & "%]"
                End If

                dgDiscovered.Rows.Add(acsi.addr, acsi.prio, strtypeCombo, _
                                       acsi.word, acsi.fwVer, strFwNextVer)
            Next

        End If


        ' The earlier cell is restored by row and column index; if the grid now has fewer rows,
        ' nothing is selected.
        If (selColumn < dgInstalled.ColumnCount) And (selRow < dgInstalled.RowCount) Then dgInstalled.Rows(selRow).Cells(selColumn).Selected = True

        ' Selection is cleared first, then rows whose column 0 address was selected before are
        ' selected again, so it follows the device and not the row position.
        dgDiscovered.ClearSelection()

        If Not selDiscoveredAddr Is Nothing AndAlso selDiscoveredAddr.Length > 0 Then

            If Not dgDiscovered.Rows Is Nothing AndAlso dgDiscovered.Rows.Count > 0 Then

                For Each addr In selDiscoveredAddr
                    For option1 As Integer = 0 To dgDiscovered.Rows.Count - 1
                        If dgDiscovered.Rows(option1).Cells(0).Value = addr Then
                            dgDiscovered.Rows(option1).Selected = True
                        End If
                    Next
                Next
            End If
        End If

        ' Runs after the grids are filled, because the context menu reads the discovered list and
        ' the firmware rows.
        UpdateBoardConfigOnPanel()

        UpdateContextStripMenu()

        ShowMessage("Data Updated")
        need2UpdatePanel = False

' Both the normal path and the error path end here, so the re-entry flag and Automatico are always
' released.
L0:     actualizando = False
        Automatico = False

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any statement that raises is skipped, and execution continues with the next one.
        On Error Resume Next

        If Not Iniciado Then Exit Sub

        ' The progress bar mirrors neo's file transfer status on every tick.
        ProgressBar1.Visible = neo.FileTransferStatus.sending
        ProgressBar1.Value = neo.FileTransferStatus.progress

        ' Send and Discard are enabled only while there are unsent combo edits.
        btnDiscard.Enabled = changesDone
        btnSend.Enabled = changesDone

        If neo Is Nothing Then Exit Sub

        If neo.Connected Then

            ' ShowMessage("") also renews lastMessage, so the blanking repeats every 3 seconds
            ' while connected.
            If (DateTime.Now - lastMessage).TotalSeconds >= 3 Then
                ShowMessage("")
            End If

            ' Out-of-date data only marks a refresh; the rebuild happens on the first tick where
            ' the data is current again.
            If Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG) Then
                need2UpdatePanel = True
                Exit Sub
            End If

            ' Pending edits block the refresh; Discard clears changesDone and sets the flag to
            ' force one.
            If need2UpdatePanel And Not changesDone Then UpdatePanel()

            If neo.NeoConfig.acsi.firmwareFiles Is Nothing Then
                dgAcsiFirmwares.Rows.Clear()
                UpdateContextStripMenu()
            Else

                ' The firmware grid is rebuilt only when the number of files differs from its row
                ' count, and the context menu is rebuilt with it.
                If Not dgAcsiFirmwares.Rows.Count = neo.NeoConfig.acsi.firmwareFiles.Length Then

                    dgAcsiFirmwares.Rows.Clear()

                    For Each upd In neo.NeoConfig.acsi.firmwareFiles
                        dgAcsiFirmwares.Rows.Add(upd.fwVer, upd.fileName)
                    Next

                    UpdateContextStripMenu()
                End If
            End If
        Else
            ShowMessage("Not Connected")
        End If

    End Sub

    Private Sub dgInstalled_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInstalled.CellValueChanged
        ' The Static flag stops the handler from running again while a change is still being
        ' processed.
        Static nInstCellValueChanged As Boolean = False

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected OrElse Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG) Then Exit Sub
        If Automatico Then Exit Sub

        If dgInstalled.SelectedCells Is Nothing OrElse dgInstalled.SelectedCells.Count < 1 Then Exit Sub

        If nInstCellValueChanged Then Exit Sub
        nInstCellValueChanged = True

        ' Se comprueba que en la columna Device 1 tenga un elemento seleccionado
        Dim oCells As DataGridViewCellCollection = dgInstalled.SelectedCells(0).OwningRow.Cells  ' to avoid typing all time

        Dim bForceUpdate As Boolean = True
        ' Column 3 is the installed flag; only installed rows send edits to the device.
        If oCells(3).Value Then

            ' Es addr/prio, guardamos la id
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
                Dim typeindex As Integer = Array.IndexOf(typeText, oCells(2).Value)
                If typeindex <= 0 Then typeindex = 1
                neo.foSetAddAcsiDevice(typeindex, CByte(oCells(1).Value), CByte(oCells(0).Value))

                bForceUpdate = False

            ElseIf e.ColumnIndex = 7 Then
                ' A description edit in column 7 is sent together with the row's address.
                neo.foSetAcsiDeviceDescription(CByte(oCells(0).Value), CStr(oCells(7).Value))

                bForceUpdate = False
            End If
        End If

        ' Any other edit, or an edit on a row that is not installed, just schedules a rebuild, so
        ' the grid is redrawn from the device's data.
        If bForceUpdate Then need2UpdatePanel = True
        nInstCellValueChanged = False
    End Sub

    Private Sub dgInstalled_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInstalled.CellContentClick
        Static nInstCellContentClick As Boolean = False

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected OrElse Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.DATA_VERSION_ACSI_CONFIG) Then Exit Sub

        ' Only clicks in column 3, the installed check box, act.
        If dgInstalled.SelectedCells Is Nothing OrElse dgInstalled.SelectedCells.Count < 1 OrElse e.ColumnIndex <> 3 Then Exit Sub

        If nInstCellContentClick Then Exit Sub
        nInstCellContentClick = True

        ' Se comprueba que en la columna Device 1 tenga un elemento seleccionado
        Dim oCells As DataGridViewCellCollection = dgInstalled.SelectedCells(0).OwningRow.Cells  ' to avoid typing all time

        ' If is installed -> Check (remove it,  knowing acsi address)
        If Not oCells(3).Value Then
            neo.foSetAddAcsiDevice(1, CByte(oCells(1).Value), CByte(oCells(0).Value))
        Else
            neo.foSetRemoveAcsiDevice(CByte(oCells(0).Value))
        End If

        nInstCellContentClick = False
    End Sub


    Private Sub OnDateEvent() Handles neo.data_On_Date
        ' Only sets the flag; the rebuild waits for the next timer tick.
        need2UpdatePanel = True
    End Sub

    Private Sub ShowMessage(ByVal text As String)
        If Not Iniciado Then Exit Sub
        ToolStripStatusLabel1.Text = text
        ' Timestamp used by the timer to blank the message 3 seconds later.
        lastMessage = DateTime.Now
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        If Not Iniciado Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        ' Requests the firmware file list; the timer fills dgAcsiFirmwares once the file count in
        ' neo.NeoConfig changes.
        neo.foGetAcsiFirmwareFiles()
    End Sub

    Private Sub listInstalled_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listInstalled.SelectedIndexChanged
        UpdateBoardConfigOnPanel()
    End Sub

    Private Sub listBoards_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listBoards.SelectedIndexChanged
        UpdateBoardConfigOnPanel()

        ' Switching board abandons any unsent edits; the combos were just reloaded for the new
        ' board.
        changesDone = False

    End Sub

    Private Sub comboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' When this guard fails, including during programmatic fills with Automatico set,
        ' changesDone is cleared instead of set.
        If Not Iniciado OrElse Automatico OrElse neo Is Nothing OrElse Not neo.Connected OrElse listInstalled Is Nothing OrElse _
        listInstalled.Items.Count <= 0 OrElse listInstalled.SelectedIndex < 0 OrElse listBoards Is Nothing OrElse _
        listBoards.Items.Count <= 0 OrElse listBoards.SelectedIndex < 0 Then
            changesDone = False
            Exit Sub
        End If

        Dim sender_btn As Integer = tableButtons.GetPositionFromControl(sender).Column - 1
        Dim sender_zone As Integer = tableButtons.GetPositionFromControl(sender).Row - 1

        ' Obtenemos quien llama al evento
        changesDone = True

    End Sub

    ''' <summary>
    ''' Clearing changesDone lets the next tick rebuild, which overwrites the combos with the
    ''' device's data.
    ''' </summary>
    Private Sub btnDiscard_Click(sender As System.Object, e As System.EventArgs) Handles btnDiscard.Click
        changesDone = False
        need2UpdatePanel = True
    End Sub

    Private Sub btnSend_Click(sender As System.Object, e As System.EventArgs) Handles btnSend.Click

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected OrElse listInstalled Is Nothing OrElse _
            listInstalled.Items.Count <= 0 OrElse listInstalled.SelectedIndex < 0 OrElse listBoards Is Nothing OrElse _
            listBoards.Items.Count <= 0 OrElse listBoards.SelectedIndex < 0 Then Exit Sub

        'Ahora obtenemos la informacion de los elementos seleccionajos y la manadamos
        Dim option1 As Byte
        Dim option2 As Byte

        'Variables
        Dim bFound As Boolean = False
        Dim sSearch As String = ""

        'Enviamos los datos
        Dim txzn0(7), txzn1(7), txzn2(7), txzn3(7), txzn4(7), txzn5(7), txzn6(7), txzn7(7) As UShort
        Dim totalArray As UShort()()
        totalArray = New UShort()() {txzn0, txzn1, txzn2, txzn3, txzn4, txzn5, txzn6, txzn7}   'Creamos un array que nos almacene todo

        Dim publicArray As New ArrayList(totalArray)


        'Miramos el ACSI seleccionado
        For option1 = 1 To 8
            sSearch = option1.ToString
            If listInstalled.SelectedItem.ToString.Contains(sSearch) Then
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then Exit Sub

        ' Miramos la Board seleccionada
        For option2 = 0 To 8
            If option2 = 0 Then
                sSearch = "Main"
            Else
                sSearch = (option2 - 1).ToString
            End If
            If listBoards.SelectedItem.ToString.Contains(sSearch) Then
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then Exit Sub

        ' Same bounds check as when loading: the device index is option1 - 1.
        If option1 = 0 Or option1 > neo.NeoConfig.acsi.devices.Count OrElse option2 > neo.NeoConfig.acsi.devices(option1 - 1).extBoard.Count Then Exit Sub

        ' Transposes slot-major combos into button-major arrays: i is the zone slot and j the
        ' button, so txzn3(5) is the zone index chosen for button 3 in slot 5. This matches the
        ' btn(button).zoneId(slot) layout used when loading.
        For i As Integer = 0 To 7
            For j As Integer = 0 To 7
                'Desoordenamos y cogemos los datos
                publicArray(j)(i) = CUShort(combosZn(i)(j).SelectedIndex)
            Next
        Next

        ' enviamos
        Dim dicRes = neo.foSetACSIBoardConfig(option1, option2, txzn0, txzn1, txzn2, txzn3, txzn4, txzn5, txzn6, txzn7)

        ' verificamos el envío
        If dicRes("state") = MELDAREL.Device.NEO240EN.NEO_RESULT.RESULT_OK Then
            changesDone = False
        End If
    End Sub

    Private Sub FillCombosForButtons()       'Coger cuidado con el error si ya está activada la comisión

        If Not Iniciado Then Exit Sub
        Automatico = True

        'Borramos e Insertamos las Zonas
        For Each a As ArrayList In combosZn
            For Each item In a
                If Not item.Items Is Nothing Then item.Items.Clear()
                item.Items.Add("<none>")
                For zone As Integer = 1 To 128
                    item.Items.Add("Zone " & zone.ToString)
                Next
                item.SelectedIndex = 0
            Next
        Next

    End Sub

    Private Sub btnDefaultCfg_Click(sender As System.Object, e As System.EventArgs) Handles btnDefaultCfg.Click

        If Not Iniciado Or Automatico Then Exit Sub

        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        If listInstalled Is Nothing OrElse listInstalled.Items.Count <= 0 OrElse _
        listInstalled.SelectedItems Is Nothing OrElse listInstalled.SelectedItems.Count < 0 Then Exit Sub

        'Miramos el ACSI seleccionado
        Dim acsi As Byte
        Dim bFound As Boolean = False
        Dim sSearch As String = ""

        ' The address is parsed the same way as elsewhere; the default configuration is requested
        ' only when a digit 1 to 8 is found.
        If Not listInstalled.SelectedItem Is Nothing Then
            acsi = 1
            Do While acsi <= 8
                sSearch = acsi.ToString
                If listInstalled.SelectedItem.ToString.Contains(sSearch) Then
                    bFound = True
                    Exit Do
                End If
                acsi += 1
            Loop
        End If
        If Not bFound Then Exit Sub

        'Enviamos la orden
        neo.foSetDefaultACSIConfiguration(acsi)

    End Sub

    ''' <summary>
    ''' Rebuilds the firmware grid's menu: one black "Send to" entry per discovered device and a red
    ''' "Remove" entry last. The menu is disabled when no firmware files are listed.
    ''' </summary>
    Private Sub UpdateContextStripMenu()

        ContextMenuStrip1.Items.Clear()

        If dgAcsiFirmwares.Rows.Count <= 0 Then

            ContextMenuStrip1.Enabled = False

        Else
            Dim index As Integer = 0
            ContextMenuStrip1.Enabled = True

            ' Discovered list
            If Not neo.NeoConfig.acsi.discovered Is Nothing Then

                For Each discovered In neo.NeoConfig.acsi.discovered
                    ' The text ends with the address, which ContextMenuStrip1_ItemClicked reads
                    ' back from the last character.
                    ContextMenuStrip1.Items.Add("Send to Acsi device on addr #" & discovered.addr.ToString)
                    ContextMenuStrip1.Items(index).ForeColor = Color.Black
                    index += 1
                Next
            End If

            ContextMenuStrip1.Items.Add("Remove")
            ContextMenuStrip1.Items(index).ForeColor = Color.Red
            index += 1

        End If
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        If ContextMenuStrip1.Items.Count <= 0 Then Exit Sub

        Dim text = e.ClickedItem.Text
        ' The file acted on is column 1 of the first selected firmware row.
        Dim filename As String = dgAcsiFirmwares.SelectedRows(0).Cells(1).Value
        ' Items starting with "rem" remove the file after a confirmation; any other item is
        ' treated as a send.
        If text.Trim.Substring(0, 3).ToLower = "rem" Then

            If MessageBox.Show("Firmware file will be removed, continue?", "Confirm", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                neo.foSetAcsiFirmwareRemove(filename)
                ' A short pause before asking for the file list again; the timer redraws the grid
                ' once the file count changes.
                System.Threading.Thread.Sleep(100)
                neo.foGetAcsiFirmwareFiles()
            End If
        Else
            ' The last character is converted to its digit value, e.g. "#5" ends in '5' (&H35),
            ' giving 5; only 1 to 8 are sent.
            Dim id As Integer = Asc(text(text.Length - 1)) - &H30

            If id >= 1 And id <= 8 Then
                neo.foSetAcsiFirmwareUpdate(id, filename)
            End If
        End If
    End Sub

    Private Sub btnOpenFile_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenFile.Click
        OpenFileDialog1.Filter = "Binary Files (*.bin)|*.bin"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFwFilename.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnSendFirmware_Click(sender As System.Object, e As System.EventArgs) Handles btnSendFirmware.Click
        'UploadFirmware

        If neo Is Nothing OrElse Not Iniciado OrElse Not neo.Connected OrElse Automatico Then Exit Sub

        If txtFwFilename.Text.Length >= 3 AndAlso IO.File.Exists(txtFwFilename.Text) Then
            ' Passing Nothing as the address list is the only difference from
            ' SelectFileToUpdate_Click, which passes the selected rows' addresses.
            neo.foSendAcsiFirmware(txtFwFilename.Text, Nothing)
        End If
    End Sub

    Private Sub txtFwFilename_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFwFilename.TextChanged
        ' The send button is enabled only while the text names an existing file.
        btnSendFirmware.Enabled = IO.File.Exists(txtFwFilename.Text)
    End Sub

    Private Sub FileTransferOK() Handles neo.udp_file_transfer_ok
        ' Al completar transfer de archivo por UDP actualizamos la lista que hay en memoria

        If Not Iniciado Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        ' The file list is requested again after an upload, and the timer then redraws the
        ' firmware grid.
        neo.foGetAcsiFirmwareFiles()
    End Sub

    Private Sub btnCancelFwUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelFwUpdate.Click

        If Not Iniciado Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        Dim addrs(7) As Byte

        For position As Integer = 0 To 7
            ' Fills the array with addresses 1 to 8, so the cancel goes to every address.
            addrs(position) = position + 1
        Next

        neo.foSetAcsiCancelFwUpdate(addrs)

    End Sub

    ''' <summary>
    ''' Rebuilds the discovered grid's menu each time it opens. If any selected device has a
    ''' non-empty fwNextVer, only "Cancel update" is offered. Otherwise there is one "Update to"
    ''' item per firmware file, if any. A "Select file to update " item is always added last.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        If Not Iniciado Then Exit Sub

        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        Dim forNotInstallFirmware As Boolean = False
        Dim forNotDiscoveredDevice As Boolean = False

        ' Miramos si hay items para instalar
        If dgDiscovered.Rows.Count > 0 Then
            ' Miramos si hay firmwares asociados
            If dgDiscovered.SelectedCells.Count > 0 Then
                For Each row In dgDiscovered.SelectedCells
                    ' Each selected cell is checked through its row's column 0 address, so several
                    ' cells in one row test the same device.
                    Dim addr As Int16 = Convert.ToInt16(dgDiscovered.Rows(row.RowIndex).Cells(0).Value)
                    If Not neo.NeoConfig.acsi.discovered Is Nothing Then
                        For Each dev In neo.NeoConfig.acsi.discovered
                            If dev.addr = addr And dev.fwNextVer <> String.Empty Then
                                forNotInstallFirmware = True
                                Exit For
                            End If
                        Next
                    End If
                    If forNotInstallFirmware Then Exit For
                Next
            End If
        End If

        If Not forNotInstallFirmware Then
            If Not neo.NeoConfig.acsi.firmwareFiles Is Nothing AndAlso neo.NeoConfig.acsi.firmwareFiles.Length > 0 Then
                forNotDiscoveredDevice = True
            End If
        End If

        ' Add Items
        ContextMenuStrip2.Items.Clear()

        If forNotInstallFirmware Then
            ContextMenuStrip2.Items.Add("Cancel update")
            ' Index 0 is the item just added, because the list was cleared above.
            AddHandler ContextMenuStrip2.Items(0).Click, AddressOf CancelFirmwareUpdate_Click
            ContextMenuStrip2.Enabled = True
        ElseIf forNotDiscoveredDevice Then  ' Se ha marcado un side-byside para que intente instalar un firmware

            ' Add Items to install SELECTED FIRMWARE repair actions 
            For Each fw In neo.NeoConfig.acsi.firmwareFiles
                ContextMenuStrip2.Items.Add("Update to " & fw.fwVer)
            Next

            ' Add Handlers to each item clicked
            For index As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                AddHandler ContextMenuStrip2.Items(index).Click, AddressOf DoFirmwareUpdate_Click
            Next
        End If

        ContextMenuStrip2.Items.Add("Select file to update ")
        AddHandler ContextMenuStrip2.Items(ContextMenuStrip2.Items.Count - 1).Click, AddressOf SelectFileToUpdate_Click
        ContextMenuStrip2.Enabled = True

    End Sub

    Private Sub CancelFirmwareUpdate_Click(sender As System.Object, e As System.EventArgs)

        If Not Iniciado Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        If dgDiscovered.Rows.Count > 0 Then
            If dgDiscovered.SelectedCells.Count <= 0 Then Exit Sub

            ' Addresses are taken from whole selected rows, although the check above counts
            ' selected cells.
            Dim addrs(dgDiscovered.SelectedRows.Count - 1) As Byte
            For i As Integer = 0 To dgDiscovered.SelectedRows.Count - 1
                addrs(i) = Convert.ToInt16(dgDiscovered.SelectedRows(i).Cells(0).Value)
            Next

            neo.foSetAcsiCancelFwUpdate(addrs)
        End If

    End Sub

    Private Sub DoFirmwareUpdate_Click(sender As Object, e As EventArgs)

        If Not Iniciado Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub

        ' Comprobamos que el dispositivo seleccinado tenga pendiente alguna actualizacion
        Dim strFwVer As String = sender.Text


        ' The fixed prefix "Update to " has no lowercase v, so the version is cut from the first v
        ' inside fwVer; items whose version has no v are ignored.
        If strFwVer.IndexOf("v") < 0 Then Exit Sub

        ' Si llega aqui, podemos actualizar el firmware

        strFwVer = strFwVer.Substring(strFwVer.IndexOf("v"))

        If dgDiscovered.Rows.Count > 0 Then
            If dgDiscovered.SelectedCells.Count <= 0 Then Exit Sub

            Dim addrs(dgDiscovered.SelectedRows.Count - 1) As Byte
            For i As Integer = 0 To dgDiscovered.SelectedRows.Count - 1
                addrs(i) = Convert.ToInt16(dgDiscovered.SelectedRows(i).Cells(0).Value)
            Next

            neo.foSetAcsiFirmwareUpdate(addrs, strFwVer)
        End If

    End Sub

    Private Sub SelectFileToUpdate_Click(sender As Object, e As EventArgs)

        Dim ofd As New Windows.Forms.OpenFileDialog

        Dim addrs() As Byte = Nothing

        ofd.FileName = String.Empty
        ofd.Filter = "Binary files (*.bin)|*.bin"

        ' The dialog opens only when the discovered grid has rows and a selection; the chosen file
        ' is sent to the selected rows' addresses.
        If dgDiscovered.Rows.Count > 0 AndAlso _
            dgDiscovered.SelectedCells.Count > 0 AndAlso _
            ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            ReDim addrs(dgDiscovered.SelectedRows.Count - 1)

            For i As Integer = 0 To dgDiscovered.SelectedRows.Count - 1
                addrs(i) = Convert.ToInt16(dgDiscovered.SelectedRows(i).Cells(0).Value)
            Next

            neo.foSendAcsiFirmware(ofd.FileName, addrs)

        End If
    End Sub

    Private Sub btnExportConf_Click(sender As System.Object, e As System.EventArgs) Handles btnExportConf.Click

        If neo Is Nothing Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Binary files (*.bin)|*.bin"
        sfd.FileName = ""
        ' Both dialogs start in neo.NEOLDAWorkingPath.
        sfd.InitialDirectory = neo.NEOLDAWorkingPath

        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Se escribe!!
            neo.foExportAcsiConfiguration(sfd.FileName)
        End If

    End Sub

    Private Sub btnImportConf_Click(sender As System.Object, e As System.EventArgs) Handles btnImportConf.Click

        If neo Is Nothing Then Exit Sub
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Binary files (*.bin)|*.bin"
        ofd.FileName = ""
        ofd.InitialDirectory = neo.NEOLDAWorkingPath
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Import replaces the device's whole ACSI configuration, so it asks for confirmation
            ' first.
            If MessageBox.Show("You are about to overwrite all existing ACSI configuration. Confirm?", "ACSI Conguration Import", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                neo.foImportAcsiConfiguration(ofd.FileName)
            End If
        End If

    End Sub

    Private Sub btnTestEncode_Click(sender As System.Object, e As System.EventArgs) Handles btnTestEncode.Click

        If neo Is Nothing Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Binary files (*.bin)|*.bin"
        sfd.FileName = "acsiEncoded.bin"
        sfd.InitialDirectory = neo.NEOLDAWorkingPath

        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Se escribe!!
            neo.foEncodeACSIDevicesConfiguration(neo.NeoConfig.acsi.devices, sfd.FileName)
        End If


    End Sub


End Class
