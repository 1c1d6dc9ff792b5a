' Keeps the main window in step with a NEO device and passes the device's events on to the user.
' The device event handlers only store the latest event in last_event. TimerEventos later takes
' that event and shows it as a message box or a log line. TimerRefresco does the main poll: it
' runs a two-tick reconnect, resets the window when neo is Nothing, tracks file-transfer progress,
' switches form mode, and refreshes the extension, error and status labels. After two quiet
' seconds since SetLastActionTime, it also redraws the routing lines through RefrescaPantalla.
' Each of the two main timers blocks re-entry with its own static lock flag, which every exit path
' clears.
Imports System.Threading
Imports System.Net
Imports MELDAREL.Device.NEO240EN

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the firmware button's DragEnter. The drop is allowed, as a copy, only when exactly
    ''' one file is dragged and neo exists and is connected. Every other case shows the no-drop
    ''' effect.
    ''' </summary>
    Private Sub btnSendFirmware_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btnFirmware.DragEnter
        Dim FileList As [String]() = e.Data.GetData(DataFormats.FileDrop)
        If FileList Is Nothing Then
            e.Effect = DragDropEffects.None
            Return
        End If

        If FileList.Length <> 1 Then
            e.Effect = DragDropEffects.None
            Return
        End If

        ' neo is tested for Nothing before Connected is read, because reading Connected on a
        ' missing object would throw.
        If neo Is Nothing Then
            e.Effect = DragDropEffects.None
            Return
        End If

        If Not neo.Connected Then
            e.Effect = DragDropEffects.None
            Return
        End If

        e.Effect = DragDropEffects.Copy

    End Sub


    ''' <summary>
    ''' Appends one log line prefixed with the local long time, for example "10:15:02:
    ''' Disconnected", and then ends the line.
    ''' </summary>
    Private Sub addMessage(ByRef cad As String)
        textMensajes.AppendText(System.DateTime.Now.ToLongTimeString() + ": " + cad)
        textMensajes.AppendText(Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Redraws the input-to-output lines from the device routing matrix. Automatico is held False
    ''' while the lines and output buttons change, and it is set True at the end.
    ''' </summary>
    Private Sub RefrescaPantalla()
        Dim selectedInput As Byte = 0
        ' Holds zm_ex.prioInActive from the previous call (saved at the end). The second branch
        ' therefore fires on the first call after priority mode switches off.
        Static modoPrioridadAnterior As Boolean = False

        Automatico = False
        Dim entrada, salida As Byte
        ' selectedInput is the index of the first checked input button. It stays 0 when none is
        ' checked.
        For entrada = 0 To entradas.Count - 1
            If (entradas(entrada).checked) Then
                selectedInput = entrada
                Exit For
            End If
        Next

        '---------ACTUALIZAMOS ENTRDAS-SALIDAS
        For salida = 0 To 9
            'SI NO EXISTE NEO-EX

            If (neo.NeoConfig.deviceInfo.extension = True) And (salida >= neo.NeoConfig.deviceInfo.outputsCount) Then 'DESHABLITOA LOS NO-EXISTENTES
                ' Ten outputs, 0 to 9, are processed. On an extension, outputs at or past
                ' outputsCount are hidden; with outputsCount 4, that means outputs 4 to 9.
                lineas(salida).Visible = False
            Else

                'CASO ESPECIAL NO EXISTE NEO EX. DE MODO PRIORIDAD CONECTAMOS LAS SALIDAS Y LAS ENTRADAS

                If (neo.NeoConfig.deviceInfo.extension) And (neo.NeoConfig.zm_ex.prioInActive) Then

                    ' In extension priority mode, each present output line is shown starting at
                    ' input 0, whatever the matrix says. conexiones is left untouched here.
                    lineas(salida).Visible = True
                    lineas(salida).StartPoint = CType(entradas(0).Location, Point) + margenInput
                ElseIf (modoPrioridadAnterior = True) And (neo.NeoConfig.deviceInfo.extension) Then 'CASO ESPECIAL NO EXISTE NEO EX. DE MODO LOCAL CONECTAMOS LAS SALIDAS Y LAS ENTRADAS LOCALES
                    lineas(salida).Visible = False
                    ' On the call right after priority mode ends, the line is hidden and moved to
                    ' the local input salida+8; output 2, for example, starts at input 10. The
                    ' next call takes the matrix branch.
                    lineas(salida).StartPoint = CType(entradas(salida + 8).Location, Point) + margenInput
                Else
                    '1. ACTUALIZAMOS MATRIZ EN PANTALLA , si es de equipo aislado y no salida 1-4 la salida 5-8 no sale
                    If (neo.NeoConfig.adau.matrix.salida(salida) = 0) Then
                        ' A matrix value of 0 means the output has no route, so its line is hidden
                        ' and sent behind the other lines.
                        lineas(salida).Visible = False
                        lineas(salida).SendToBack()
                    Else

                        ' Matrix values count inputs from 1. A value of 3 therefore means input
                        ' index 2.
                        entrada = neo.NeoConfig.adau.matrix.salida(salida) - 1

                        ' The start point and colour change only when the routed input differs
                        ' from the one cached in conexiones and lies in 0 to 15. A value of 17
                        ' gives 16, which is out of range, so the old position is kept. A change
                        ' of selected input alone does not recolour lines whose route is
                        ' unchanged.
                        If (conexiones(salida) <> entrada) And (entrada >= 0 And entrada <= 15) Then

                            lineas(salida).StartPoint = CType(entradas(entrada).Location, Point) + margenInput
                            conexiones(salida) = entrada
                            ' An output fed by the selected input is checked and drawn in colorOn.
                            ' Every other output is unchecked and drawn in colorOff.
                            If entrada = selectedInput Then
                                salidas(salida).Checked = True
                                lineas(salida).BorderColor = colorOn
                            Else
                                salidas(salida).Checked = False
                                lineas(salida).BorderColor = colorOff
                            End If
                        End If
                        ' Any nonzero matrix value makes the line visible and brings it to the
                        ' front, including out-of-range values.
                        lineas(salida).Visible = True
                        lineas(salida).BringToFront()
                    End If

                End If

            End If
        Next
        ' Saved so the next call can detect the moment priority mode ends.
        modoPrioridadAnterior = neo.NeoConfig.zm_ex.prioInActive
        Automatico = True
    End Sub


    ''' <summary>
    ''' Shows at most one pending device event per tick. On Error jumps to error0, so the lock is
    ''' released even when showing the event fails.
    ''' </summary>
    Private Sub TimerEventos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEventos.Tick

        '############################################################################################'
        '### Control en segundad plano de distintas operaciones sobre el detector
        On Error GoTo error0

        ' The static lock makes a tick that arrives while a message box from an earlier tick is
        ' still open return at once, so boxes do not stack.
        Static static_LOCK_REFRESCO As Boolean = False
        If static_LOCK_REFRESCO Then Exit Sub
        static_LOCK_REFRESCO = True

        ' The event handlers overwrite last_event. If several events arrive between ticks, only
        ' the latest one is shown.
        If last_event <> NEO_EVENTS.NONE Then
            ' The event is taken and cleared before its box is shown, so one raised while the box
            ' is open is kept for a later tick.
            Dim shownEvent As NEO_EVENTS = last_event
            last_event = NEO_EVENTS.NONE
            Select Case shownEvent
                Case NEO_EVENTS.TRANSFER_ERROR
                    MessageBox.Show("File transfer error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case NEO_EVENTS.TRANSFER_DENIED
                    MessageBox.Show("File transfer denied", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case NEO_EVENTS.TRANSFER_ABORTED
                    MessageBox.Show("File transfer aborted", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case NEO_EVENTS.TRANSFER_SUCCESS
                    MessageBox.Show("File transfer success", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case NEO_EVENTS.TRANSFER_OK_UNPLUG_NEO
                    MessageBox.Show("File sent succesfully. Please, wait 30 seconds and then disconnect and connect NEO device from power supply to complete firmware update", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case NEO_EVENTS.RESET_OCCURED
                    ' A device reset only goes to the message log; it gets no box.
                    addMessage("Device reset occured")
                Case NEO_EVENTS.FIRMWARE_UPDATE_SUCCESS
                    MessageBox.Show("Firmware update received OK", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case NEO_EVENTS.FIRMWARE_UPDATE_ERROR
                    MessageBox.Show("Firmware update error occurred", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        End If

' Reached both by falling through and after an error, so the lock is always cleared.
error0:
        static_LOCK_REFRESCO = False

    End Sub

    ''' <summary>
    ''' The audio test mode group belongs to an extension, whose test pulses TimerRefresco sends, so
    ''' it is shown only while one is connected.
    ''' </summary>
    Private Sub TimerAudioTestMode_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAudioTestMode.Tick
        ' The group is hidden while there is no device. Otherwise it needs both a live connection
        ' and the extension flag.
        If (neo Is Nothing) Then
            GroupAudioTestMode.Visible = False
        Else
            GroupAudioTestMode.Visible = neo.Connected And neo.NeoConfig.deviceInfo.extension
        End If
    End Sub

    ''' <summary>
    ''' Main poll. Every early exit goes through finished or error0, which clear the lock, so a
    ''' failure does not freeze later ticks. On Error also means one failing step skips the rest of
    ''' that tick.
    ''' </summary>
    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick

        '############################################################################################'
        '### TIMER PRINCIAPL , UTILIZADO PARA ACTUALZIZAR LA PANTALLA Y LANZAR REQUERIMIENTOS SIN BLOQUEAR EL GUI

        On Error GoTo error0


        ' The connection state seen on the last tick. A mismatch later in the tick marks a connect
        ' or disconnect. It is reset to False on reconnect and when neo is Nothing, so the next
        ' connection counts as a change.
        Static static_CONEXION As Boolean = False
        Static static_LOCK_REFRESCO As Boolean = False
        ' The last error vector shown. Nothing forces the list to be rebuilt on the next read.
        Static old_errors As Boolean() = Nothing
        Dim hay_cambios As Boolean = False
        ' The number of audio-test "off" pulses still to send after test mode is switched off.
        Static cont_volumen As Byte = 0

        '--- control de reentrada no necesario
        If static_LOCK_REFRESCO Then Exit Sub
        ' The lock is set here and cleared only at the shared exit labels.
        static_LOCK_REFRESCO = True

        '---- COMPROBAMOS SI ESTAMOS CONNECTADOS AL EQUIPO

        '-----------

        If reconnect Then


            ' Reconnect is spread over two ticks. The first calls the connect button's handler
            ' with the button reading "Disconnect", logs "Disconnected" and advances
            ' reconnectStep. A later tick calls the handler with the button reading "Connect" and
            ' clears reconnect.
            If reconnectStep = 0 Then
                btnConectar.Text = "Disconnect"
                btnConectar_Click(sender, e)
                labelConnected.Text = "Disconnected"
                labelConnected.ForeColor = Color.Red
                addMessage("Disconnected")
                reconnectStep += 1
            Else
                btnConectar.Text = "Connect"
                btnConectar_Click(sender, e)
                addMessage("Reconnecting")
                reconnect = False
                ' Cleared so the coming connection is seen as a state change and logs the device
                ' info again.
                static_CONEXION = False
            End If
            GoTo finished
        End If

        ' With no device object, the window returns to its disconnected state: the progress bar is
        ' hidden, the IP fields are editable, the status labels are silver, the errors are cleared
        ' and master mode is shown. The timer then stops itself.
        If (neo Is Nothing) Then
            sending_firmware_file = False
            ProgressBar1.Visible = False
            btnConectar.Text = "Connect"
            labelConnected.Text = "Disconnected"
            labelConnected.ForeColor = Color.Red
            textIP.Enabled = True
            chkBroadcastMode.Enabled = True
            addMessage("Disconnected")
            TimerRefresco.Stop()
            static_CONEXION = False

            LabelStatusEMG.ForeColor = Color.Silver
            LabelStatusFLT.ForeColor = Color.Silver
            LabelStatusDIS.ForeColor = Color.Silver
            listBoxErrors.Items.Clear()
            If form_Master_Mode = False Then
                SwitchFormMode(True, True)
            End If
            GoTo finished
        End If


        '### arp resolution?
        If (Not neo.Connected) And Bound And (Not ArpCleanDone) Then
            ' Runs only while bound but not yet connected. The ARP cache is cleared once, more
            ' than a second after the last bind request. A bind at 10:00:00 followed by a tick at
            ' 10:00:01.2 gives 1.2 > 1, so the cache is cleared, and ArpCleanDone stops a repeat.
            If (DateTime.Now - LastBindReq).TotalSeconds > 1 Then
                ClearArpCache()
                ArpCleanDone = True
            End If
        End If
        '#####

        If EnableEMGCommands Then
            ' Sent again on every tick while EnableEMGCommands stays set.
            neo.EnableAllActionsWhenEMGActive("<EMG_UNLOCK_CODE>", 1)
        End If

        '--- no usamos timer de segundo plano , todo se hace en el mismo timer

        ' =====================================================================================================================
        ' =====================================================================================================================
        ' =====================================================================================================================

        ' CONTROL DEL ESTADO DE LA TRANSMISION DE FICHERO
        '### 1 OK
        '### para controlar si ha terminado la transmision de fichero
        If neo.FileTransferStatus.sending = False Then
            ' The transfer flag is cleared here as soon as the device reports it is not sending.
            ' That hides the bar and restores the button.
            sending_firmware_file = False
        End If

        ProgressBar1.Visible = sending_firmware_file

        ' The progress value must lie within the bar's Minimum to Maximum range, or setting Value
        ' throws. The jump to error0 would then skip the rest of the tick.
        If sending_firmware_file Then
            ' Muestra la barra de progreso del envio del fichero
            ProgressBar1.Value = neo.FileTransferStatus.progress
            ' Cambiar el texto del boton de incio / cancerlacion de transmision
            btnFirmware.Text = "Abort"
            btnFirmware.ForeColor = Color.DarkRed
        Else
            btnFirmware.Text = "File / Firmware"
            btnFirmware.ForeColor = Color.Black
        End If
        ' =====================================================================================================================
        ' =====================================================================================================================
        ' =====================================================================================================================

        btnFlexnet.Enabled = (neo.NeoConfig.deviceInfo.modelCode = NEO_DEVICE_MODELS.NEO240EN)

        '--- manage transitions
        If (Not neo.Connected) Or (neo.NeoConfig.deviceInfo.master) Then
            'only master shown when not connected
            If form_Master_Mode = False Then SwitchFormMode(True, True)
        Else
            ' A connected non-master switches to the slave layout only once the extension data
            ' version is up to date. The 8-channel layout is used when outputsCount > 4, so 8
            ' outputs give True and 4 give False. SwitchFormMode is called only when the mode or
            ' the channel count would change.
            If neo.OnDate(NEO_DATA_VERSIONS.VERSION_EXTENSION) Then
                If form_Master_Mode Then
                    SwitchFormMode(False, (neo.NeoConfig.deviceInfo.outputsCount > 4))
                Else
                    If (neo.NeoConfig.deviceInfo.outputsCount > 4) <> form_Mode_8_Ch Then
                        SwitchFormMode(False, (neo.NeoConfig.deviceInfo.outputsCount > 4))
                    End If
                End If
            End If


            Dim fn As sNEO240EN_FLEXNET_SLAVES_CONFIG = neo.NeoConfig.flexnetSlaveConfig
            'toggle visibility of slave info if link state changes
            LabelExtensionConnection.Visible = fn.linkedToAMaster
            ' Both the connection label and the unlink label are shown only while the extension is
            ' linked to a master.
            LabelExtensionUnlink.Visible = fn.linkedToAMaster
            'update slave info, connection text and visibility
            LabelExtensionInfo.Text = "NEO Extension"
            If fn.linkedToAMaster Then
                If Not fn.masterIP Is Nothing Then
                    ' The master address is written as its first four bytes joined by dots. A
                    ' Nothing address gives the "unknown IP" text instead.
                    LabelExtensionInfo.Text = LabelExtensionInfo.Text + " (linked to master " + fn.masterIP(0).ToString + "." + fn.masterIP(1).ToString + "." + fn.masterIP(2).ToString + "." + fn.masterIP(3).ToString + ")"
                Else
                    LabelExtensionInfo.Text = LabelExtensionInfo.Text + " (master linked, unknown IP)"
                End If
                If fn.linkActive Then
                    LabelExtensionConnection.Text = "Connected"
                    LabelExtensionConnection.ForeColor = Color.DarkGreen
                Else
                    LabelExtensionConnection.Text = "Not Connected"
                    LabelExtensionConnection.ForeColor = Color.OrangeRed
                End If
            Else
                LabelExtensionInfo.Text = LabelExtensionInfo.Text + " (no master link)"
            End If
        End If

        'manage NEO-EX regular pulses for audio test mode
        If neo.Connected And neo.NeoConfig.deviceInfo.extension Then
            ' While ON is checked, a test pulse goes out on every tick and the counter is reloaded
            ' to 5. After OFF is chosen, five "off" pulses go out over the next five ticks, 5 down
            ' to 0, and then sending stops.
            If rbAudioTestModeON.Checked Then
                neo.foSetAudioTestMode(True, CType(numTestRxBundle.Value, UInt16), 1)
                cont_volumen = 5
            Else
                If cont_volumen > 0 Then
                    neo.foSetAudioTestMode(False, CType(numTestRxBundle.Value, UInt16), 1)
                    cont_volumen -= 1
                End If
            End If
        End If

        Dim errors_array As Boolean()
        Dim i As Integer

        '''''
        '''''
        '''''   UPDATE ERRORS
        '''''

        If tabInfoPanel.SelectedTab.Equals(tabPageErrors) Then
            'si estamos viendo la pestaña de errores solo preguntra y actualizar si estamos elegido
            '  el tab de errores

            If (neo.NeoConfig.deviceInfo.etxFwVer >= 118) Then
                ' The error vector is requested only from firmware 118 or later. Older firmware
                ' gets the "not available" text instead.
                errors_array = neo.foGetErrorsVector(200)
                ' === solo actualizamos si hay cambios sobre los anteriores
                hay_cambios = False
                ' A change is found when there is no earlier vector, when the lengths differ, or
                ' when any element differs. A Nothing reply finds no change and leaves the list as
                ' it is.
                If (Not errors_array Is Nothing) Then
                    If (old_errors Is Nothing) Then
                        hay_cambios = True
                    Else
                        If (old_errors.Length <> errors_array.Length) Then
                            hay_cambios = True
                        Else
                            For i = 0 To old_errors.Length - 1
                                If (old_errors(i) <> errors_array(i)) Then
                                    hay_cambios = True
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                If hay_cambios Then
                    Dim iter As Integer
                    ' The list is rebuilt with one text for each set index. A vector such as
                    ' False, True, False, True lists the texts for errors 1 and 3.
                    Me.listBoxErrors.Items.Clear()
                    For iter = 0 To errors_array.Length - 1
                        If errors_array(iter) Then
                            Me.listBoxErrors.Items.Add(neo.GetLocalErrorText(iter))
                        End If
                    Next
                    'copiamos el array de errores aa la variable estatica 
                    old_errors = errors_array
                End If
            Else 'no es compatible
                ' The placeholder is added only when the list is empty, so repeated ticks do not
                ' add it twice.
                If Not Me.listBoxErrors.Items.Count > 0 Then
                    Me.listBoxErrors.Items.Add("< not available >")
                End If

            End If

        Else 'no estmos viendo la pestaña dde errores , limpiamos la lista
            ' Leaving the errors tab empties the list and the cache. Returning to the tab then
            ' counts as a change and rebuilds the list in full.
            If (Me.listBoxErrors.Items.Count > 0) Or (old_errors IsNot Nothing) Then
                old_errors = Nothing
                Me.listBoxErrors.Items.Clear()
            End If
        End If 'fin de actualiazs tab de errores

        ' Disconnected gives dark grey. A master shows EMG in red and FLT and DIS in orange when
        ' active, and silver otherwise. An extension hides all three labels. Any other device
        ' leaves them as they were.
        If (Not neo.Connected) Then
            Me.LabelStatusEMG.ForeColor = Color.DarkGray
            Me.LabelStatusFLT.ForeColor = Color.DarkGray
            Me.LabelStatusDIS.ForeColor = Color.DarkGray
        Else
            If (neo.NeoConfig.deviceInfo.master) Then

                Me.LabelStatusEMG.Visible = True
                Me.LabelStatusFLT.Visible = True
                Me.LabelStatusDIS.Visible = True

                If (neo.NeoConfig.systemStatus.EMG_Active) Then
                    Me.LabelStatusEMG.ForeColor = Color.Red
                Else
                    Me.LabelStatusEMG.ForeColor = Color.Silver
                End If

                If neo.NeoConfig.systemStatus.FLT_Active Then
                    Me.LabelStatusFLT.ForeColor = Color.Orange
                Else
                    Me.LabelStatusFLT.ForeColor = Color.Silver
                End If

                If (neo.NeoConfig.systemStatus.DIS_Active) Then
                    Me.LabelStatusDIS.ForeColor = Color.Orange
                Else
                    Me.LabelStatusDIS.ForeColor = Color.Silver
                End If
            ElseIf (neo.NeoConfig.deviceInfo.extension) Then
                Me.LabelStatusEMG.Visible = False
                Me.LabelStatusFLT.Visible = False
                Me.LabelStatusDIS.Visible = False

            End If

        End If


        'STATUS : CONNECTION AND RMEADY INFO
        If (neo.Connected) Then
            ' "Ready" needs all data versions up to date. The device details are logged once per
            ' connection, triggered by showDeviceInfoPending being set on the connect transition.
            If neo.OnDate(NEO_DATA_VERSIONS.ALL) Then
                labelConnected.Text = "Ready"
                labelConnected.ForeColor = Color.Green
                If showDeviceInfoPending Then
                    addMessage("Connected To: ")
                    addMessage("   Model: " & neo.NeoConfig.deviceInfo.modelo)
                    addMessage("   AP Ver: " & neo.NeoConfig.deviceInfo.ap_ver)
                    addMessage("   SO Ver: " & neo.NeoConfig.deviceInfo.so_ver)
                    addMessage("   Serial: " & neo.NeoConfig.deviceInfo.serial)

                    If (neo.NeoConfig.deviceInfo.mac IsNot Nothing) Then
                        ' The MAC is written as six two-digit uppercase hex bytes separated by
                        ' colons, so the array must hold at least six bytes.
                        addMessage("   MAC: " & neo.NeoConfig.deviceInfo.mac(0).ToString("X2") + ":" + _
                                                neo.NeoConfig.deviceInfo.mac(1).ToString("X2") + ":" + _
                                                neo.NeoConfig.deviceInfo.mac(2).ToString("X2") + ":" + _
                                                neo.NeoConfig.deviceInfo.mac(3).ToString("X2") + ":" + _
                                                neo.NeoConfig.deviceInfo.mac(4).ToString("X2") + ":" + _
                                                neo.NeoConfig.deviceInfo.mac(5).ToString("X2"))
                    End If

                    addMessage("   Place: " & neo.NeoConfig.deviceInfo.place)
                    showDeviceInfoPending = False
                End If
            Else
                labelConnected.ForeColor = Color.Chocolate
                ' Animates "Working" with one more dot per tick. From "Working" (7 characters),
                ' the eighth dot makes it 15 characters long. The next tick reaches 16, which is
                ' over 15, so the text resets to "Working". Any text not starting with W, such as
                ' "Ready", is replaced at once.
                If labelConnected.Text.Chars(0) = "W" Then
                    labelConnected.Text += "."
                    If labelConnected.Text.Length > 15 Then labelConnected.Text = "Working"
                Else
                    labelConnected.Text = "Working"
                End If
            End If
        Else
            labelConnected.Text = "Disconnected"
            labelConnected.ForeColor = System.Drawing.Color.Red
        End If

        '-------- gestion de cambios en el Estado de la conexion
        '-- valoramos los cambios de estado , por ejemplo para hacer listas o mensaejes.
        If (neo.Connected = static_CONEXION) Then
            '-- nada que hacer
        Else
            '--- cambió el estado
            static_CONEXION = neo.Connected
            ' On connect, the button offers disconnection and the device info is queued for
            ' logging. SaveConfig then stores the IP, so the address saved is the last one that
            ' connected.
            If neo.Connected Then
                btnConectar.Text = "Disconnect"
                showDeviceInfoPending = True
                TimerRefresco.Start()
            Else
                addMessage("Disconnected")
            End If
            If neo.Connected Then SaveConfig()
        End If

        ' ====================================================================
        ' ====================================================================
        '  refrescamos la patnalla depnededo si tenfgo actividades diferidas
        '- pooderiamos seprar en multiples temporizadores
        '#####################################################################

        Dim delta As TimeSpan = Date.Now - lastControlChangued

        '--- comprobamos si hay cambios en otro control fuera de la app.
        If neo.Connected And delta.TotalSeconds > 2 Then
            'there's no operations pending
            'La siguente funcion deberia comprobar si hay cambios en la ocnfiguracion interna del adau y lanzar la captura de todo pues en otro control se ha modificado la configuracion
            RefrescaPantalla()
        End If
        ' The IP box and broadcast mode can be edited only when the application is neither bound
        ' nor connected.
        textIP.Enabled = (Not Bound) And (Not neo.Connected)
        chkBroadcastMode.Enabled = (Not Bound) And (Not neo.Connected)

        ' ====================================================================
        ' ====================================================================
finished:
' Both labels share this exit: a normal end, a GoTo finished and an error all release the lock.
error0:
        static_LOCK_REFRESCO = False

    End Sub

    ''' <summary>
    ''' Stamps the last user change. TimerRefresco calls RefrescaPantalla only when connected and
    ''' more than two seconds have passed since this stamp; a stamp at 10:00:00 means no redraw
    ''' before 10:00:02.
    ''' </summary>
    Private Sub SetLastActionTime()
        lastControlChangued = DateTime.Now
    End Sub

    ''' <summary>
    ''' These device handlers only record the event, and only once Iniciado is set. Showing it is
    ''' left to TimerEventos.
    ''' </summary>
    Private Sub FileTransferOk() Handles neo.udp_file_transfer_ok
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.TRANSFER_SUCCESS
    End Sub

    Private Sub FileTransferError() Handles neo.udp_file_transfer_error
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.TRANSFER_ERROR
    End Sub

    Private Sub FileTransferDenied() Handles neo.udp_file_transfer_denied
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.TRANSFER_DENIED
    End Sub

    Private Sub FileTransferAborted() Handles neo.udp_file_transfer_aborted
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.TRANSFER_ABORTED
    End Sub

    Private Sub UnplugNeoEvent() Handles neo.unplug_to_finish_fw_update
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.TRANSFER_OK_UNPLUG_NEO
    End Sub

    Private Sub ResetOccurred() Handles neo.device_reset_occurred
        If Not Iniciado Then Return
        last_event = NEO_EVENTS.RESET_OCCURED
    End Sub

    ''' <summary>
    ''' The result flag chooses between the success event and the error event.
    ''' </summary>
    Private Sub FirmwareUpdateResult(ByVal ok As Boolean) Handles neo.firmware_update_result
        If Not Iniciado Then Return
        If ok Then
            last_event = NEO_EVENTS.FIRMWARE_UPDATE_SUCCESS
        Else
            last_event = NEO_EVENTS.FIRMWARE_UPDATE_ERROR
        End If
    End Sub


    '############################################################################################'
    '--- validar ip 
    Private Sub textIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textIP.TextChanged

        'Rutuna paea comprbar que la ip ok

        Dim address As IPAddress = Nothing

        ' The address is accepted only when it has at least seven characters, exactly three dots
        ' and parses as an IPAddress. The dot count matters because IPAddress.TryParse also
        ' accepts shorter forms, such as a single number. Any failure turns the text red and
        ' disables Connect.
        If textIP.Text Is Nothing Then GoTo error0
        If textIP.Text.Length < 7 Then GoTo error0
        If textIP.Text.Split(".").Length - 1 <> 3 Then GoTo error0
        If Not IPAddress.TryParse(textIP.Text, address) Then
            GoTo error0
        End If

        textIP.ForeColor = Color.Black
        btnConectar.Enabled = True
        Exit Sub


error0:
        textIP.ForeColor = Color.Red
        btnConectar.Enabled = False

    End Sub

    Private Sub SaveConfig()
        ' Overwrites the file with the text box contents alone.
        System.IO.File.WriteAllText(CONFIG_FILENAME, textIP.Text)
    End Sub

    Private Sub LoadConfig()
        If System.IO.File.Exists(CONFIG_FILENAME) Then
            Dim linea As String = System.IO.File.ReadAllText(CONFIG_FILENAME)
            ' Only a saved text of 1 to 19 characters is used; an empty or longer file is ignored.
            ' Setting the text triggers the validation in textIP_TextChanged.
            If linea.Length > 0 And linea.Length < 20 Then
                textIP.Text = linea
            End If
        End If
    End Sub

End Class
