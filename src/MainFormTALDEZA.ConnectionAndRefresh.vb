' Keeps a connection to a NEO240EN device and refreshes the form from it on a timer. The Connect
' button creates or closes the device object, and TimerRefresco_Tick does the rest on each tick:
' it finishes a two-step reconnect after a reset, mirrors the error vector, status flags and
' connection state into labels, and redraws the routing lines through RefrescaPantalla. The
' handlers share state through the form fields neo, reconnect, reconnectStep, lastControlChangued
' and showDeviceInfoPending. A reset menu item arms the reconnect; the tick then closes the
' connection and opens a new one on the next tick. Device events about file transfers and firmware
' updates are reported in message boxes.
Partial Public Class MainFormTALDEZA
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' The branch is chosen by the first letter of the button caption ("C" connects, anything else
    ''' disconnects), and this handler never changes the caption itself. The tick sets "Disconnect"
    ''' once Connected turns true, and the tick also changes the caption to drive a reconnect.
    ''' Disconnecting only closes and clears neo; the next tick sees Nothing, resets the UI and
    ''' stops the timer.
    ''' </summary>
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        If btnConectar.Text(0) = "C" Then
            ' Closing any existing object first means a repeated connect never leaves an older
            ' device object open.
            If neo IsNot Nothing Then
                neo.pClose()
                neo = Nothing
            End If
            neo = New MELDAREL.Device.NEO240EN
            neo.foConnect(textIP.Text, 60000, False)
            neo.pSetOnline(False)
            ' BroadcastMode is read from the checkbox only at connect time; the tick disables the
            ' checkbox while connected.
            neo.BroadcastMode = chkBroadcastMode.Checked
            TimerRefresco.Interval = 500
            TimerRefresco.Start()
            ' Marking an action here holds off RefrescaPantalla for more than 2 seconds, because
            ' the tick checks the time since lastControlChangued.
            SetLastActionTime()

        Else
            If neo IsNot Nothing Then
                neo.pClose()
                neo = Nothing
            End If
        End If
    End Sub


    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textIP.KeyPress
        ' Enter (character 13) acts as a click on Connect/Disconnect, and the key is marked
        ' handled. The handler ignores sender and e, so passing Nothing for both is harmless.
        If e.KeyChar = Chr(13) Then
            btnConectar_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Whatever the method name says, it handles the Enable L2 item and passes True. Like the other
    ''' pass handlers, it does nothing unless the form is started and a connected device exists.
    ''' </summary>
    Private Sub DisableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableL2ToolStripMenuItem.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        neo.foSetPassL2Enable(True, False)
    End Sub

    ''' <summary>
    ''' Handles the Disable L2 item and passes False.
    ''' </summary>
    Private Sub EnableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableL2ToolStripMenuItem.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        neo.foSetPassL2Enable(False, False)
    End Sub

    Private Sub EnableL3ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableL3ToolStripMenuItem1.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        neo.foSetPassL3Enable(True, False)
    End Sub

    Private Sub DisableL3ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableL3ToolStripMenuItem1.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        neo.foSetPassL3Enable(False, False)
    End Sub

    ''' <summary>
    ''' After the software reset the timer is switched to reconnect mode at 3000 ms with
    ''' reconnectStep 0. About 3 s later the first tick closes the connection, and about 3 s after
    ''' that the second tick reconnects, which puts the interval back to 500 ms.
    ''' </summary>
    Private Sub NEOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEOToolStripMenuItem.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        SetLastActionTime()
        neo.foSetSoftwareReset()

        TimerRefresco.Stop()
        TimerRefresco.Interval = 3000
        reconnect = True
        reconnectStep = 0
        labelConnected.ForeColor = Color.Chocolate
        labelConnected.Text = "Working"
        addMessage("Reset Command Sent")
        TimerRefresco.Start()

    End Sub

    ''' <summary>
    ''' Follows the same reconnect sequence as the device reset, but sends the ETX reset command.
    ''' </summary>
    Private Sub ETXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ETXToolStripMenuItem.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        SetLastActionTime()
        neo.foSetResetETX()

        TimerRefresco.Stop()
        TimerRefresco.Interval = 3000
        reconnect = True
        reconnectStep = 0
        labelConnected.ForeColor = Color.Chocolate
        labelConnected.Text = "Working"
        addMessage("Reset Command Sent To ETX")
        TimerRefresco.Start()
    End Sub

    ''' <summary>
    ''' No reconnect is armed here; the connection and the timer are left as they are.
    ''' </summary>
    Private Sub FrontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontalToolStripMenuItem.Click
        If Not Iniciado Then Return
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return

        neo.foSetResetFrontal()

        addMessage("Reset Command Sent To Frontal")
    End Sub


    ''' <summary>
    ''' Only requires a device object; the started and connected checks of the other menu items are
    ''' not applied.
    ''' </summary>
    Private Sub ScreenCalibrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenCalibrationToolStripMenuItem.Click
        If neo Is Nothing Then Return
        neo.foSetOrderCalibration()
    End Sub


    ''' <summary>
    ''' The flag is read on every tick, which then calls EnableAllActionsWhenEMGActive while the
    ''' flag is set.
    ''' </summary>
    Private Sub EnableToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableToolStripMenuItem.Click
        EnableEMGCommands = True
    End Sub

    Private Sub DisableToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableToolStripMenuItem.Click
        EnableEMGCommands = False
    End Sub

    ''' <summary>
    ''' Each numeric value is converted implicitly to Byte, so it must lie in 0–255 or the
    ''' conversion throws.
    ''' </summary>
    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        If neo Is Nothing Then Return
        Dim prueba(1) As Byte
        prueba(0) = numTestValue1.Value
        prueba(1) = numTestValue2.Value
        neo.foSetEjecutaPruebaDebug(prueba)
    End Sub

    ''' <summary>
    ''' Each message is stamped with the current long time and ends with its own line break.
    ''' </summary>
    Private Sub addMessage(ByRef cad As String)
        textMensajes.AppendText(Date.Now.ToLongTimeString & ": " & cad)
        textMensajes.AppendText(Environment.NewLine)

    End Sub


    ''' <summary>
    ''' Automatico is cleared while the routing display is updated and set again at the end. The
    ''' first checked input becomes the active one; if none is checked, uiSalidaActiva keeps its
    ''' default of 0.
    ''' </summary>
    Private Sub RefrescaPantalla()
        Dim uiSalida As Byte
        Dim uiEntrada As Byte
        Dim uiSalidaActiva As Byte
        Dim punto As System.Nullable(Of System.Drawing.Point)
        Automatico = False
        For uiEntrada = 0 To entradas.Count - 1
            If CType(entradas.Item(uiEntrada), Object).checked Then
                uiSalidaActiva = uiEntrada
                Exit For
            End If
        Next uiEntrada

        ' Ten outputs are checked. A matrix value of 0 means the output is unrouted, so its line
        ' is hidden. Any other value is a 1-based input number.
        For uiSalida = 0 To 9
            If neo.NeoConfig.adau.matrix.salida(uiSalida) = 0 Then
                CType(lineas.Item(uiSalida), Object).Visible = False
                CType(lineas.Item(uiSalida), Object).SendToBack()
            Else
                uiEntrada = neo.NeoConfig.adau.matrix.salida(uiSalida) - 1

                ' The start point, the output check state and the line colour are set only when
                ' the cached route changes and the index is 0–15. A change of active input with an
                ' unchanged route does not recolour the line here.
                If conexiones(uiSalida) <> uiEntrada And uiEntrada >= 0 And uiEntrada <= 15 Then
                    CType(lineas.Item(uiSalida), Object).StartPoint = CType(CType(entradas.Item(uiEntrada), Object).Location, Point) + CType(margenInput, Size)
                    conexiones(uiSalida) = uiEntrada
                    If uiEntrada = uiSalidaActiva Then
                        CType(salidas.Item(uiSalida), Object).Checked = True
                        CType(lineas.Item(uiSalida), Object).BorderColor = colorOn
                    Else
                        CType(salidas.Item(uiSalida), Object).Checked = False
                        CType(lineas.Item(uiSalida), Object).BorderColor = colorOff
                    End If
                End If
                ' Each routed line is brought to the front, and each hidden one is sent to the
                ' back.
                CType(lineas.Item(uiSalida), Object).Visible = True
                CType(lineas.Item(uiSalida), Object).BringToFront()
            End If


        Next uiSalida

        If neo IsNot Nothing Then
            If neo.NeoConfig.presets Is Nothing Then

            Else
            End If
        End If
        Automatico = True
    End Sub

    ''' <summary>
    ''' The static conectado keeps the last connection state seen so that connect and disconnect
    ''' edges can be detected. previousErrorsList keeps the last error vector shown.
    ''' </summary>
    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick
        Static conectado As Boolean = False
        Dim changedErrorVector = False
        Static previousErrorsList As Boolean() = Nothing
        ' Reconnect step 0 sets the caption to "Disconnect" so that btnConectar_Click closes neo.
        ' The next step sets "Connect" so that it creates a new object and restarts the 500 ms
        ' timer. Clearing conectado makes the next connection count as a new edge.
        If reconnect Then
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
                conectado = False
            End If
        Else
            ' neo is Nothing only after a disconnect, so the tick restores the idle UI and stops
            ' itself.
            If neo Is Nothing Then
                btnConectar.Text = "Connect"
                labelConnected.Text = "Disconnected"
                labelConnected.ForeColor = Color.Red
                textIP.Enabled = True
                chkBroadcastMode.Enabled = True
                addMessage("Disconnected")
                TimerRefresco.Stop()
                conectado = False
                LabelStatusEMG.ForeColor = Color.Silver
                LabelStatusFLT.ForeColor = Color.Silver
                LabelStatusDIS.ForeColor = Color.Silver
                listBoxErrors.Items.Clear()
            Else
                If EnableEMGCommands Then neo.EnableAllActionsWhenEMGActive("EMG_UNLOCK_CODE_PLACEHOLDER", 1)

                ' The error vector is polled only while the errors tab is shown and the ETX
                ' firmware version is 118 or higher. The list is rebuilt only when the vector
                ' differs from the cached one in length or in any element. Example: [F,T,F]
                ' followed by [F,T,T] differs at index 2, so the list is rebuilt with the texts
                ' for indices 1 and 2.
                If tabInfoPanel.SelectedTab.Equals(tabPageErrors) Then
                    If neo.NeoConfig.deviceInfo.etxFwVer >= 118 Then
                        Dim localReadedErrorsList = neo.foGetErrorsVector(200)

                        changedErrorVector = False
                        If Not IsNothing(localReadedErrorsList) Then
                            If IsNothing(previousErrorsList) Then changedErrorVector = True
                            If changedErrorVector = False Then
                                If Not previousErrorsList.Length = localReadedErrorsList.Length Then
                                    changedErrorVector = True
                                Else
                                    For n = 0 To previousErrorsList.Length - 1
                                        If Not previousErrorsList(n) = localReadedErrorsList(n) Then
                                            changedErrorVector = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        ' When the read returns Nothing, changedErrorVector stays False, so the
                        ' rebuild never touches a Nothing vector.
                        If changedErrorVector Then
                            listBoxErrors.Items.Clear()
                            For n = 0 To localReadedErrorsList.Length - 1
                                If localReadedErrorsList(n) Then listBoxErrors.Items.Add(neo.GetLocalErrorText(n))
                            Next
                            previousErrorsList = localReadedErrorsList
                        End If
                    Else
                        ' The placeholder is added only into an empty list, so it appears once
                        ' rather than on every tick.
                        If listBoxErrors.Items.Count <= 0 Then listBoxErrors.Items.Add("< not available >")
                    End If
                Else
                    ' Leaving the tab drops the cache, so returning to it forces a full rebuild.
                    If (listBoxErrors.Items.Count > 0) Or Not IsNothing(previousErrorsList) Then
                        previousErrorsList = Nothing
                        listBoxErrors.Items.Clear()
                    End If

                End If

                If Not neo.Connected Then
                    LabelStatusEMG.ForeColor = Color.DarkGray
                    LabelStatusFLT.ForeColor = Color.DarkGray
                    LabelStatusDIS.ForeColor = Color.DarkGray
                Else
                    If neo.NeoConfig.systemStatus.EMG_Active Then LabelStatusEMG.ForeColor = Color.Red Else LabelStatusEMG.ForeColor = Color.Silver
                    If neo.NeoConfig.systemStatus.FLT_Active Then LabelStatusFLT.ForeColor = Color.Orange Else LabelStatusFLT.ForeColor = Color.Silver
                    If neo.NeoConfig.systemStatus.DIS_Active Then LabelStatusDIS.ForeColor = Color.Orange Else LabelStatusDIS.ForeColor = Color.Silver
                End If

                If neo.Connected Then
                    ' "Ready" is shown only once OnDate reports all data versions current. The
                    ' device info is printed once per connection, gated by showDeviceInfoPending.
                    If neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.ALL) Then
                        labelConnected.Text = "Ready"
                        labelConnected.ForeColor = Color.Green
                        If showDeviceInfoPending Then
                            addMessage("Connected To: ")
                            addMessage("   Model: " & neo.NeoConfig.deviceInfo.modelo)
                            addMessage("   AP Ver: " & neo.NeoConfig.deviceInfo.ap_ver)
                            addMessage("   SO Ver: " & neo.NeoConfig.deviceInfo.so_ver)
                            addMessage("   Serial: " & neo.NeoConfig.deviceInfo.serial)
                            If neo.NeoConfig.deviceInfo.mac IsNot Nothing Then
                                ' The MAC is printed from its first six bytes as hex pairs.
                                addMessage("   MAC: " & neo.NeoConfig.deviceInfo.mac(0).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(1).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(2).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(3).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(4).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(5).ToString("X2"))
                            End If
                            addMessage("   Place: " & neo.NeoConfig.deviceInfo.place)
                            showDeviceInfoPending = False
                        End If
                    Else
                        labelConnected.ForeColor = Color.Chocolate
                        ' This animates the label with dots. "Working" has 7 characters; after 8
                        ' dots it has 15, and the ninth dot makes 16, which exceeds 15 and resets
                        ' the label.
                        If labelConnected.Text(0) = "W" Then
                            labelConnected.Text += "."
                            If labelConnected.Text.Length > 15 Then labelConnected.Text = "Working"
                        Else
                            labelConnected.Text = "Working"
                        End If
                    End If
                Else
                    labelConnected.Text = "Disconnected"
                    labelConnected.ForeColor = Color.Red
                End If
                ' Acts only on a change of Connected. On a new connection it sets the caption,
                ' arms the device info printout and persists the IP through SaveConfig.
                If neo.Connected <> conectado Then
                    conectado = neo.Connected
                    If neo.Connected Then
                        btnConectar.Text = "Disconnect"
                        showDeviceInfoPending = True
                        TimerRefresco.Start()
                    Else
                        addMessage("Disconnected")
                    End If
                    If neo.Connected Then SaveConfig()
                End If

                ' The routing display is refreshed only while connected and more than 2 seconds
                ' after the last user action. This keeps a refresh from overwriting a change that
                ' was just made.
                Dim secDiff As System.TimeSpan = Date.Now - lastControlChangued

                If neo.Connected And secDiff.TotalSeconds > 2 Then RefrescaPantalla()

                ' The IP and broadcast settings can only be edited while disconnected.
                textIP.Enabled = Not neo.Connected
                chkBroadcastMode.Enabled = Not neo.Connected
            End If
        End If
    End Sub

    Private Sub SetLastActionTime()
        lastControlChangued = Date.Now
    End Sub


    Private Sub SaveConfig()
        ' The IP box text is written as the whole contents of the file.
        System.IO.File.WriteAllText(CONFIG_FILENAME, textIP.Text)
    End Sub

    Private Sub LoadConfig()
        If System.IO.File.Exists(CONFIG_FILENAME) Then
            Dim savedIp = System.IO.File.ReadAllText(CONFIG_FILENAME)
            ' A saved IP is applied only if it has 1 to 19 characters; anything else leaves the
            ' text box unchanged.
            If savedIp.Length > 0 And savedIp.Length < 20 Then textIP.Text = savedIp
        End If

    End Sub

    Private Sub FileTransferOk() Handles neo.udp_file_transfer_ok
        ' While this handler's message box is open, a repeated event of the same kind returns
        ' early, so at most one box of this kind is shown at a time.
        Static showingInfo As Boolean = False
        If showingInfo Then Return
        showingInfo = True

        MessageBox.Show("File transfer success", "Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        showingInfo = False
    End Sub

    Private Sub FileTransferError() Handles neo.udp_file_transfer_error
        Static showingInfo As Boolean = False
        If showingInfo Then Return
        showingInfo = True

        MessageBox.Show("File transfer error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        showingInfo = False
    End Sub

    Private Sub FileTransferDenied() Handles neo.udp_file_transfer_denied
        Static showingInfo As Boolean = False
        If showingInfo Then Return
        showingInfo = True

        MessageBox.Show("File transfer denied", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        showingInfo = False
    End Sub

    Private Sub FileTransferAborted() Handles neo.udp_file_transfer_aborted
        Static showingInfo As Boolean = False
        If showingInfo Then Return
        showingInfo = True

        MessageBox.Show("File transfer aborted", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        showingInfo = False
    End Sub

    Private Sub UnplugNeoEvent() Handles neo.unplug_to_finish_fw_update
        ' Uses the same guard, so only one firmware-update notice is open at a time.
        Static notified As Boolean = False
        If notified Then Return
        notified = True

        MessageBox.Show("File sent succesfully. Please, wait 30 seconds and then disconnect and connect NEO device from power supply to complete firmware update", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        notified = False
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        ' Asks the device object to abort its UDP file transfers.
        neo.foUdpFileAbortTransfers()
    End Sub


End Class
