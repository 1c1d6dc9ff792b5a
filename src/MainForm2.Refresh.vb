Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Private Sub addMessage(ByRef cad As String)
        textMensajes.AppendText(System.DateTime.Now.ToLongTimeString() + ": " + cad)
        textMensajes.AppendText(Environment.NewLine)
    End Sub

    Private Sub SetLastActionTime()
        lastControlChangued = DateTime.Now
    End Sub

    ''' <summary>
    ''' Shows a secondary form inside Panel1, in place of the one shown before.
    ''' </summary>
    Private Sub LoadNewSecondaryForm(ByVal newForm As Form)
        If secForm IsNot Nothing Then secForm.Close()
        secForm = newForm
        newForm.TopLevel = False
        newForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' AutoSize against Dock Fill lays out without end under Mono (formGPIO sets AutoSize).
        newForm.AutoSize = False
        newForm.Dock = DockStyle.Fill
        Panel1.Controls.Add(newForm)
        newForm.Show()
    End Sub

    ' Form Init
    Private Sub MainForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Matrix controls in the order of the unit's inputs (1-16) and outputs (1-10): the index in
        ' each list is the zero-based channel that conexiones stores.
        entradas = New ArrayList({rbInput1, rbInput2, rbInput3, rbInput4, rbInput5, rbInput6, rbInput7, rbInput8, rbInput9, rbInput10, rbInput11, rbInput12, rbInput13, rbInput14, rbInput15, rbInput16})
        salidas = New ArrayList({chkOutput1, chkOutput2, chkOutput3, chkOutput4, chkOutput5, chkOutput6, chkOutput7, chkOutput8, chkOutput9, chkOutput10})
        lineas = New ArrayList({LineShape1, LineShape2, LineShape3, LineShape4, LineShape5, LineShape6, LineShape7, LineShape8, LineShape9, LineShape10})
        ' Lines start at the right edge of an input and end at the left edge of their output, in
        ' the coordinates of the shape container.
        margenInput = New Point(rbInput1.Width - ShapeContainer1.Left, rbInput1.Height \ 2 - ShapeContainer1.Top)
        margenOutput = New Point(-ShapeContainer1.Left, chkOutput1.Height \ 2 - ShapeContainer1.Top)
        ' -1: no route drawn yet, so the first refresh draws every routed output
        ReDim conexiones(salidas.Count - 1)
        For przOutput = 0 To salidas.Count - 1
            conexiones(przOutput) = -1
            lineas(przOutput).Visible = False
            lineas(przOutput).EndPoint = CType(salidas(przOutput).Location, Point) + CType(margenOutput, Size)
        Next
        Iniciado = True
        Call LoadConfig()
    End Sub

    Private Sub SaveConfig()
        System.IO.File.WriteAllText(CONFIG_FILENAME, textIP.Text)
    End Sub

    Private Sub LoadConfig()
        If System.IO.File.Exists(CONFIG_FILENAME) Then
            Dim linea As String = System.IO.File.ReadAllText(CONFIG_FILENAME)
            If linea.Length > 0 And linea.Length < 20 Then textIP.Text = linea
        End If
    End Sub

    ' Refresh of the connection state, the device info and the matrix
    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick
        ' State of the link seen on the last tick
        Static conectado As Boolean = False
        If reconnect Then
            ' Reset sequence: the first tick closes the link, the next one opens it again.
            If reconnectStep = 0 Then
                btnConectar.Text = "Disconnect"
                Call btnConectar_Click(sender, e)
                labelConnected.Text = "Disconnected"
                labelConnected.ForeColor = Color.Red
                addMessage("Disconnected")
                reconnectStep += 1
            Else
                btnConectar.Text = "Connect"
                Call btnConectar_Click(sender, e)
                addMessage("Reconnecting")
                reconnect = False
                conectado = False
            End If
        ElseIf IsNothing(neo) Then
            btnConectar.Text = "Connect"
            labelConnected.Text = "Disconnected"
            labelConnected.ForeColor = Color.Red
            textIP.Enabled = True
            chkBroadcastMode.Enabled = True
            addMessage("Disconnected")
            TimerRefresco.Stop()
            conectado = False
        Else
            If neo.Connected Then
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
                            addMessage("   MAC: " & neo.NeoConfig.deviceInfo.mac(0).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(1).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(2).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(3).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(4).ToString("X2") & ":" & neo.NeoConfig.deviceInfo.mac(5).ToString("X2"))
                        End If
                        addMessage("   Place: " & neo.NeoConfig.deviceInfo.place)
                        showDeviceInfoPending = False
                    End If
                Else
                    ' "Working" gains one dot per tick while the data is read
                    labelConnected.ForeColor = Color.Chocolate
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
            If neo.Connected <> conectado Then
                conectado = neo.Connected
                If neo.Connected Then
                    btnConectar.Text = "Disconnect"
                    showDeviceInfoPending = True
                    Call SaveConfig()
                Else
                    addMessage("Disconnected")
                End If
            End If
            ' The matrix is redrawn from the unit only 2 s after the last action
            Dim delta As TimeSpan = DateTime.Now - lastControlChangued
            If neo.Connected And delta.TotalSeconds > 2 Then Call RefrescaPantalla()
            textIP.Enabled = Not neo.Connected
            chkBroadcastMode.Enabled = Not neo.Connected
        End If
    End Sub

    Private Sub RefrescaPantalla()
        Dim entrada, salida, selectedInput As Byte
        Automatico = False
        ' The first checked input is the selected one (input 1 when none is)
        For entrada = 0 To entradas.Count - 1
            If entradas(entrada).Checked Then
                selectedInput = entrada
                Exit For
            End If
        Next
        ' matrix.salida holds the 1-based input routed to each output, 0 = not routed
        For salida = 0 To salidas.Count - 1
            If neo.NeoConfig.adau.matrix.salida(salida) = 0 Then
                lineas(salida).Visible = False
                lineas(salida).SendToBack()
            Else
                entrada = neo.NeoConfig.adau.matrix.salida(salida) - 1
                If (conexiones(salida) <> entrada) And (entrada <= 15) Then
                    lineas(salida).StartPoint = CType(entradas(entrada).Location, Point) + CType(margenInput, Size)
                    conexiones(salida) = entrada
                    salidas(salida).Checked = (entrada = selectedInput)
                    If entrada = selectedInput Then lineas(salida).BorderColor = colorOn Else lineas(salida).BorderColor = colorOff
                End If
                lineas(salida).Visible = True
                lineas(salida).BringToFront()
            End If
        Next
        Automatico = True
    End Sub

    ' Debug test: sends the two test values to the unit
    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        If IsNothing(neo) Then Exit Sub
        Dim prueba(1) As Byte
        prueba(0) = numTestValue1.Value
        prueba(1) = numTestValue2.Value
        neo.foSetEjecutaPruebaDebug(prueba)
    End Sub

    ' Secondary forms shown inside Panel1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadNewSecondaryForm(New formRecordConfig(neo, Me.Location))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoadNewSecondaryForm(New formMonitorConfig(neo, Me.Location))
    End Sub

    ' Reset of the Frontal Board
    Private Sub FrontalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FrontalToolStripMenuItem.Click
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        neo.foSetResetFrontal()
        addMessage("Reset Command Sent To Frontal")
    End Sub

    ' Calibration of the screen
    Private Sub ScreenCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScreenCalibrationToolStripMenuItem.Click
        If IsNothing(neo) Then Exit Sub
        neo.foSetOrderCalibration()
    End Sub

    ' File transfer events
    Private Sub FileTransferOk() Handles neo.udp_file_transfer_ok
        MessageBox.Show("File transfer success", "Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub FileTransferError() Handles neo.udp_file_transfer_error
        MessageBox.Show("File transfer error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub FileTransferDenied() Handles neo.udp_file_transfer_denied
        MessageBox.Show("File transfer denied", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub FileTransferAborted() Handles neo.udp_file_transfer_aborted
        MessageBox.Show("File transfer aborted", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
