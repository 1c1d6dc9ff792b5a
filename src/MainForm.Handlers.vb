' Event handlers for the main window that drive the device object held in the field neo. Buttons
' open configuration windows, the matrix radio buttons and check boxes route inputs to outputs,
' and the drag-and-drop, log, reset and debug handlers send commands or show results. Most
' handlers return at once unless neo exists and reports Connected, so btnConectar_Click has to
' bind first. Modal tool windows are created per click, shown with ShowDialog and disposed
' afterwards, while the Flexnet master, events, measurements and master zone manager windows are
' kept in form fields and reused. The matrix handlers share the entradas, salidas, lineas and
' conexiones lists and the Automatico flag, and the firmware button and firmware drop share
' sending_firmware_file.
Option Strict Off
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Control De Ventanas Secundarias "

    ''' <summary>
    ''' Opens the Flexnet master window only when the device config reports the unit as master; on
    ''' other units the click does nothing. One modeless instance is kept in formFlexMaster and
    ''' reused while it is alive.
    ''' </summary>
    Private Sub btnFlexnet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlexnet.Click

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        ' comprobamos si es maestra y lanzamos la ventana de configuracion Fleknet
        Dim TMP_IS_MASTER As Boolean = False

        Dim NeoConfig As MELDAREL.Device.NEO240EN.sNEO240EN_NEO_CONFIG

        ' Cargamos la config del NEO
        NeoConfig = neo.NeoConfig

        ' -- me deja solo dentro caso de ser maestra --
        If (NeoConfig.deviceInfo.master) Then
            ' comprobamos si existe la ventana Flexnet
            If (formFlexMaster Is Nothing) Then TMP_IS_MASTER = True Else If (formFlexMaster.IsDisposed = True) Then TMP_IS_MASTER = True Else TMP_IS_MASTER = False

            ' TMP_IS_MASTER is True here when formFlexMaster was never created or has been closed
            ' and disposed, so a new window is built at the main form's location; a live window is
            ' only brought to the front.
            If (TMP_IS_MASTER = True) Then
                formFlexMaster = Nothing
                formFlexMaster = New formFlexnetMaster(neo, Me.Location)
                formFlexMaster.Show()
            End If
            Threading.Thread.Sleep(100)
            formFlexMaster.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' A new modal window is created per click. WinForms does not dispose a form closed after
    ''' ShowDialog, so the explicit Dispose releases it, and clearing the variable drops the
    ''' reference; the other modal tool buttons below follow the same pattern.
    ''' </summary>
    Private Sub btnPrioInConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrioConfig.Click
        Dim formPrioInConfigT As formPrioInConfig

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formPrioInConfigT = New formPrioInConfig(neo, Me.Location)
        formPrioInConfigT.ShowDialog()
        formPrioInConfigT.Dispose()
        formPrioInConfigT = Nothing
    End Sub
    Private Sub btnEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvents.Click
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        ' Any earlier events window is disposed first, so at most one exists and each click
        ' replaces it with a new instance.
        If Not (formEvents Is Nothing) Then formEvents.Dispose()
        formEvents = New formEvents(neo, Me.Location)
        formEvents.Show()

    End Sub

    Private Sub btnAudioMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioMsg.Click
        Dim formAudioMessagesT As formAudioMessages

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formAudioMessagesT = New formAudioMessages(neo, Me.Location)
        formAudioMessagesT.ShowDialog()
        formAudioMessagesT.Dispose()
        formAudioMessagesT = Nothing

    End Sub

    Private Sub btnSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystem.Click
        Dim formSystemT As formSystem

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formSystemT = New formSystem(neo, Me.Location)
        formSystemT.ShowDialog()
        formSystemT.Dispose()
        formSystemT = Nothing
    End Sub

    Private Sub btnETXComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnETXComm.Click
        Dim formETXCommToolT As formETXCommTool

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formETXCommToolT = New formETXCommTool(neo, Me.Location)
        formETXCommToolT.ShowDialog()
        formETXCommToolT.Dispose()
        formETXCommToolT = Nothing
    End Sub

    Private Sub btnAcsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcsi.Click
        Dim formAcsiDevicesT As formAcsiDevices

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formAcsiDevicesT = New formAcsiDevices(neo, Me.Location)
        formAcsiDevicesT.ShowDialog()
        formAcsiDevicesT.Dispose()
        formAcsiDevicesT = Nothing

    End Sub

    Private Sub btnFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirmware.Click
        Dim formFirmwareUpdate As formFirmwareUpdate

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        ' While a transfer started by btnSendFirmware_DragDrop is running, this button reads
        ' Abort; clicking it aborts the file transfers and restores the button text, color and
        ' progress bar instead of opening the update window.
        If (Me.sending_firmware_file = True) Then
            neo.foUdpFileAbortTransfers()
            Me.btnFirmware.Text = "File / Firmware"
            Me.btnFirmware.ForeColor = Color.Black
            Me.ProgressBar1.Visible = False
        Else
            formFirmwareUpdate = New formFirmwareUpdate(neo, Me.Location)
            formFirmwareUpdate.ShowDialog()
            formFirmwareUpdate.Dispose()
            formFirmwareUpdate = Nothing
        End If

    End Sub

    Private Sub btnAmpMeas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMeasurements.Click

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        ' A closed window leaves a disposed object in formAmpSup; clearing it lets the next check
        ' create a new window instead of calling BringToFront on a disposed form.
        If Not (Me.formAmpSup Is Nothing) Then If (Me.formAmpSup.IsDisposed = True) Then Me.formAmpSup = Nothing
        If (formAmpSup Is Nothing) Then
            Me.formAmpSup = New formMeasurements(neo, Me.Location)
            formAmpSup.Show()
        End If

        formAmpSup.BringToFront()
    End Sub

    Private Sub btnPresets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPresets.Click
        Dim formPresetsT As formPresets
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formPresetsT = New formPresets(neo, Me.Location)
        formPresetsT.ShowDialog()
        formPresetsT.Dispose()
        formPresetsT = Nothing
    End Sub

    Private Sub btnAdauTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdauTest.Click
        Dim formAdauTestT As formAdauTest
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        formAdauTestT = New formAdauTest(neo, Me.Location)
        formAdauTestT.ShowDialog()
        formAdauTestT.Dispose()
        formAdauTestT = Nothing
    End Sub

    ''' <summary>
    ''' Master units get the modeless formZoneManager kept in formZM, with the same reuse check as
    ''' the measurements window; other units get a modal formZoneManagerEx created and disposed per
    ''' click.
    ''' </summary>
    Private Sub btnZoneManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoneManager.Click
        Dim NeoConfig As MELDAREL.Device.NEO240EN.sNEO240EN_NEO_CONFIG
        Dim formZoneManagerT As formZoneManagerEx

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        ' comprobamos si es maestra y lanzamos la ventana antigua de configuracion ZM

        ' Cargamos la config del NEO
        NeoConfig = neo.NeoConfig

        ' -- me deja solo dentro caso de ser maestra --
        If (NeoConfig.deviceInfo.master) Then
            ' comprobamos si existe la ventana ZM
            If Not (formZM Is Nothing) Then If (formZM.IsDisposed = True) Then formZM = Nothing
            If (formZM Is Nothing) Then
                Me.formZM = New formZoneManager(neo, Me.Location)
                formZM.Show()
            End If
            formZM.BringToFront()
        Else
            formZoneManagerT = Nothing
            formZoneManagerT = New formZoneManagerEx(neo, Me.Location)
            formZoneManagerT.ShowDialog()
            formZoneManagerT.Dispose()
            formZoneManagerT = Nothing
        End If

    End Sub

    Private Sub btnSerialPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerialPorts.Click

        Dim formSerialPortsT As formSerialPorts

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        formSerialPortsT = New formSerialPorts(neo, Me.Location)
        formSerialPortsT.ShowDialog()
        formSerialPortsT.Dispose()
        formSerialPortsT = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the other tool buttons, this needs no connection or neo object, so discovery can run
    ''' before anything is bound.
    ''' </summary>
    Private Sub MELDARELDiscoverTool_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MELDARELDiscoverToolToolStripMenuItem.Click
        Dim frmDisc As formMELDARELDiscover

        frmDisc = New formMELDARELDiscover
        frmDisc.ShowDialog()
        frmDisc.Dispose()
        frmDisc = Nothing
    End Sub

#End Region

#Region " Matriz "

    ''' <summary>
    ''' Runs when an input radio button becomes checked and shows which outputs are currently routed
    ''' from that input by lighting their lines and checking their boxes.
    ''' </summary>
    Private Sub matrixInputSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rbInput1.CheckedChanged, rbInput2.CheckedChanged, rbInput3.CheckedChanged, rbInput4.CheckedChanged, rbInput5.CheckedChanged, rbInput6.CheckedChanged, rbInput7.CheckedChanged, rbInput8.CheckedChanged, rbInput9.CheckedChanged, _
                 rbInput10.CheckedChanged, rbInput11.CheckedChanged, rbInput12.CheckedChanged, rbInput13.CheckedChanged, rbInput14.CheckedChanged, rbInput15.CheckedChanged, rbInput16.CheckedChanged
        Dim tempIn As Byte
        Dim index As Byte

        ' CheckedChanged also fires for the button being unchecked and during startup; only a
        ' newly checked input after Iniciado is set gets processed.
        If ((Not Iniciado) Or Not sender.Checked) Then Return
        ' Clearing Automatico makes matrixOutputSelectionChanged return at once, so checking and
        ' unchecking the output boxes below only updates the display and sends no matrix commands;
        ' it is set back to True at the end.
        Me.Automatico = False
        SetLastActionTime()

        tempIn = CByte(entradas.IndexOf(sender))

        For index = 0 To CByte(salidas.Count - 1)
            ' conexiones holds, per output index, the zero-based input feeding it: with
            ' conexiones(2) = 5 and input index 5 selected, output index 2 is checked and its line
            ' drawn in colorOn.
            If conexiones(index) = tempIn Then
                lineas(index).BorderColor = colorOn
                salidas(index).Checked = True
            Else
                lineas(index).BorderColor = colorOff
                salidas(index).Checked = False
            End If
        Next
        Me.Automatico = True
    End Sub

    ''' <summary>
    ''' Routes the selected input to the output whose box changed, draws the connecting line and
    ''' sends the matrix command when the route is new.
    ''' </summary>
    Private Sub matrixOutputSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkOutput1.CheckedChanged, chkOutput2.CheckedChanged, chkOutput3.CheckedChanged, chkOutput4.CheckedChanged, chkOutput5.CheckedChanged, chkOutput6.CheckedChanged, chkOutput7.CheckedChanged, chkOutput8.CheckedChanged, chkOutput9.CheckedChanged, _
        chkOutput10.CheckedChanged
        Dim tempOut As Byte
        Dim tempIn As Byte
        Dim index As Byte

        '' comprobar condiciones de salida
        If (Me.Automatico = False) Then Return

        SetLastActionTime()
        tempOut = CByte(salidas.IndexOf(sender))

        ' The first checked of the 16 inputs is the source; if none is checked, tempIn stays 0 and
        ' input index 0 is used.
        For index = 0 To 15
            If entradas(index).Checked Then
                tempIn = index
                Exit For
            End If
        Next

        ' The line for this output starts at the selected input's location offset by margenInput,
        ' so it follows whichever input is chosen.
        lineas(tempOut).StartPoint = CType(entradas(tempIn).Location, Point) + margenInput

        lineas(tempOut).Visible = True
        lineas(tempOut).BorderColor = colorOn
        lineas(tempOut).BringToFront()

        ' Forces the box back on, so unchecking an output cannot remove its route. If the user had
        ' unchecked it, this raises CheckedChanged again; the nested call sends the command and
        ' updates conexiones first, so this outer call then finds them equal and sends nothing
        ' more.
        sender.Checked = True

        ' Commands use 1-based numbers while the lists are 0-based: input index 2 to output index
        ' 0 sends foSetMatrix(3, 1, False).
        If (conexiones(tempOut) <> tempIn) Then
            ' enviar comando de conexion input - output
            neo.foSetMatrix(CByte(tempIn + 1), CByte(tempOut + 1), False)
        End If
        conexiones(tempOut) = CSByte(tempIn)

    End Sub

#End Region

#Region " Metodos de Arrastrar y soltar para ficheros "

    ' Mensajes

    Private Sub textLogs_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles textMensajes.DragEnter, textLogs.DragEnter, listBoxErrors.DragEnter
        ' Accepts a drop only when exactly one file is dragged and its extension, lowercased, is
        ' .bin or .log. Anything else, including non-file data for which GetData returns Nothing,
        ' shows the no-drop cursor.
        Dim filenames() As String
        filenames = CType(e.Data.GetData(DataFormats.FileDrop), String())
        If (filenames Is Nothing) Then
            e.Effect = DragDropEffects.None
        Else
            If (filenames.Length <> 1) Then
                e.Effect = DragDropEffects.None
            Else
                If (String.Compare(Path.GetExtension(filenames(0)).ToLower, ".bin") <> 0) And (String.Compare(Path.GetExtension(filenames(0)).ToLower, ".log") <> 0) Then
                    e.Effect = DragDropEffects.None
                Else
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        End If
    End Sub 'DragEnter

    Private Sub textLogs_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles textMensajes.DragDrop, textLogs.DragDrop, listBoxErrors.DragDrop
        Dim filenames() As String
        ' The DragEnter checks are repeated here so the drop handler does not depend on the effect
        ' that was set earlier.
        filenames = (CType(e.Data.GetData(DataFormats.FileDrop), String()))
        If (filenames Is Nothing) Then Return
        If (filenames.Length <> 1) Then Return
        If (String.Compare(Path.GetExtension(filenames(0)).ToLower, ".bin") <> 0) And (String.Compare(Path.GetExtension(filenames(0)).ToLower, ".log") <> 0) Then Return

        ' Selects the tab at index 1 before the file is written into textLogs.
        tabInfoPanel.SelectedIndex = 1
        writeLogFile2Screen(filenames(0))
    End Sub

#End Region

#Region " TAB Informacion "

    '' item logs

    Private Sub btnReadErrorLog_Click(sender As Object, e As EventArgs) Handles btnReadErrorLog.Click
        Dim lvFormLogViewerT As formLogViewer
        Dim FilePath As String
        ' Static keeps the flag across calls, so a click arriving while a read is in progress
        ' returns immediately.
        Static isReading As Boolean = False     ' evita lecturas simultaneas

        If isReading Then Return
        isReading = True
        ' The viewer is created with False and used here only to obtain a file path; it is not
        ' shown. If the path is Nothing or the file does not exist, writeLogFile2Screen returns
        ' without touching textLogs.
        lvFormLogViewerT = New formLogViewer(neo, Me.Location, False)
        FilePath = Nothing
        FilePath = lvFormLogViewerT.GetLogFilePath()
        lvFormLogViewerT.Dispose()
        lvFormLogViewerT = Nothing
        Threading.Thread.Sleep(100)
        writeLogFile2Screen(FilePath)
        isReading = False
    End Sub

    Private Sub btnClearErrorLog_Click(sender As Object, e As EventArgs) Handles btnClearErrorLog.Click
        Dim lvFormLogViewerT As formLogViewer

        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        SetLastActionTime()
        ' Here the viewer is created with True and shown modally, whereas btnReadErrorLog_Click
        ' creates it with False and never shows it.
        lvFormLogViewerT = New formLogViewer(neo, Me.Location, True)
        lvFormLogViewerT.ShowDialog()
        lvFormLogViewerT.Dispose()
        lvFormLogViewerT = Nothing

    End Sub

    Private Sub btnSaveLog_Click(sender As Object, e As EventArgs) Handles btnSaveErrorLog.Click
        Dim saveDialog As SaveFileDialog

        saveDialog = New SaveFileDialog
        saveDialog.Filter = "Log files (*.txt)|*.txt|All files (*.*)|*.*"
        saveDialog.FilterIndex = 1
        If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Nothing is written unless the device is still connected; File.WriteAllText replaces
            ' any existing file with the current textLogs contents.
            If neo.Connected And (Not textLogs.Text Is Nothing) Then
                File.WriteAllText(saveDialog.FileName, textLogs.Text)
            End If
        End If
        saveDialog.Dispose()

    End Sub

    ''' <summary>
    ''' Fills textLogs from a log file, one numbered line per entry. A .log file is read as plain
    ''' text line by line; any other extension is decoded by neo.foLogDecode into dated entries.
    ''' </summary>
    Private Sub writeLogFile2Screen(ByVal logFileName As String)
        Dim e As MELDAREL.Device.NEO240EN.stNEO_LOG_ENTRY
        Dim ColTmp As Collection = Nothing
        Dim lines() As String = Nothing

        If (logFileName Is Nothing) Then Return
        If (File.Exists(logFileName) = False) Then Return

        If (String.Compare(Path.GetExtension(logFileName).ToLower, ".log") = 0) Then
            Dim I As Integer
            textLogs.Text = ""
            lines = File.ReadAllLines(logFileName)
            For I = 1 To lines.Length
                textLogs.AppendText("#" & I.ToString("000") & " -> " & lines(I - 1) & vbCrLf)
            Next
        Else
            ' For a path such as C:\logs\a.bin, the process current directory becomes C:\logs and
            ' only a.bin is passed to foLogDecode; the directory change stays in effect for every
            ' later relative path in the process.
            If logFileName.Contains("\") Then
                Directory.SetCurrentDirectory(logFileName.Substring(0, logFileName.LastIndexOf("\")))
                logFileName = logFileName.Substring(logFileName.LastIndexOf("\") + 1)
            End If
            If (Not (logFileName Is Nothing) And File.Exists(logFileName)) Then ColTmp = neo.foLogDecode(logFileName)
            If (ColTmp Is Nothing) Then
                textLogs.Text = "  <EMPTY>"
            ElseIf (ColTmp.Count <= 0) Then
                textLogs.Text = "  <EMPTY>"
            Else
                textLogs.Text = Nothing
                ' The returned Collection is 1-based; each item is cast to stNEO_LOG_ENTRY and
                ' printed with its fecha and text after the same "#001 -> " numbering.
                For I As Integer = 1 To ColTmp.Count
                    e = CType(ColTmp(I), MELDAREL.Device.NEO240EN.stNEO_LOG_ENTRY)
                    textLogs.AppendText("#" & I.ToString("000") & " -> " & e.fecha.ToString & " -> " & e.text & vbCrLf)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles between connecting and disconnecting on the Bound flag. Every click closes any
    ''' previous neo and replaces it with a new object, so after a disconnect neo holds an
    ''' unconnected instance.
    ''' </summary>
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        Dim COLTMP As Collection = Nothing

        If Not (neo Is Nothing) Then
            neo.pClose()
            neo = Nothing
        End If

        neo = New MELDAREL.Device.NEO240EN

        If (Bound = True) Then
            btnConectar.Text = "Connect"
            Bound = False

        Else
            ' foConnect returns a Collection whose "state" item is 1 on success; any other value
            ' leaves Bound False and the controls unchanged, though LastBindReq and ArpCleanDone
            ' are reset either way.
            COLTMP = neo.foConnect(Me.textIP.Text, 60000, False)
            Me.LastBindReq = Now
            Me.ArpCleanDone = False
            If (COLTMP("state") = 1) Then
                neo.pSetOnline(False)
                neo.BroadcastMode = Me.chkBroadcastMode.Checked
                ' The refresh timer starts at 500 ms only after a successful connection, and the
                ' IP box and broadcast option stay locked until disconnect.
                TimerRefresco.Interval = 500
                TimerRefresco.Start()
                SetLastActionTime()
                Bound = True
                Me.btnConectar.Text = "Disconnect"
                Me.textIP.Enabled = False
                Me.chkBroadcastMode.Enabled = False
            End If
        End If

    End Sub

    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textIP.KeyPress
        ' Enter in the IP box acts as a Connect click when that button is enabled; Handled keeps
        ' the key from reaching the text box.
        If e.KeyChar = CChar(ChrW(13)) Then
            If Me.btnConectar.Enabled Then Me.btnConectar_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

#End Region

#Region " Control Menu Toolsrip "

    '' reiniciar servidor NEO
    Private Sub NEOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEOToolStripMenuItem.Click

        If Not (Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        SetLastActionTime()

        neo.foSetSoftwareReset()

        ' The timer is stopped before its interval changes and restarted last, so the first tick
        ' after the reset comes a full 3000 ms later, with reconnect set and reconnectStep at 0,
        ' while the label shows Working.
        Me.TimerRefresco.Stop()
        Me.TimerRefresco.Interval = 3 * 1000
        Me.reconnect = True

        Me.reconnectStep = 0
        Me.labelConnected.ForeColor = Color.Chocolate
        Me.labelConnected.Text = "Working"
        Me.addMessage("Reset Command Sent")

        Me.TimerRefresco.Start()

    End Sub

    '' reset ETX
    Private Sub ETXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ETXToolStripMenuItem.Click

        If Not (Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return
        SetLastActionTime()

        ' reseteamos el ETX
        neo.foSetResetETX()

        ' Same timer and reconnect sequence as the NEO reset above, with its own message.
        Me.TimerRefresco.Stop()
        Me.TimerRefresco.Interval = 3 * 1000
        Me.reconnect = True

        Me.reconnectStep = 0
        Me.labelConnected.ForeColor = Color.Chocolate
        Me.labelConnected.Text = "Working"
        Me.addMessage("Reset Command Sent To ETX")

        Me.TimerRefresco.Start()

    End Sub

    '' reset Front
    Private Sub FrontalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FrontalToolStripMenuItem.Click

        If Not (Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (neo.Connected = False) Then Return

        ' reseteamos A la tarjeta Frontal
        neo.foSetResetFrontal()
        ' Unlike the NEO and ETX resets, this one leaves the refresh timer and reconnect state
        ' untouched and does not call SetLastActionTime.
        Me.addMessage("Reset Command Sent To Frontal")

    End Sub

    ''' <summary>
    ''' The hover, press and release colors make the label behave like a link; only MouseUp performs
    ''' an action.
    ''' </summary>
    Private Sub LabelExtensionUnlink_MouseEnter(sender As Object, e As EventArgs) Handles LabelExtensionUnlink.MouseEnter
        LabelExtensionUnlink.ForeColor = Color.DeepSkyBlue
    End Sub
    Private Sub LabelExtensionUnlink_MouseLeave(sender As Object, e As EventArgs) Handles LabelExtensionUnlink.MouseLeave
        LabelExtensionUnlink.ForeColor = Color.DodgerBlue
    End Sub
    Private Sub LabelExtensionUnlink_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelExtensionUnlink.MouseDown
        LabelExtensionUnlink.ForeColor = Color.OrangeRed
    End Sub
    Private Sub LabelExtensionUnlink_MouseUp(sender As Object, e As MouseEventArgs) Handles LabelExtensionUnlink.MouseUp
        LabelExtensionUnlink.ForeColor = Color.DeepSkyBlue
        Dim NeoConfig As MELDAREL.Device.NEO240EN.sNEO240EN_NEO_CONFIG

        If (neo Is Nothing) Then Return
        If (Iniciado = False) Then Return
        If (neo.Connected = False) Then Return

        ' Cargamos la config del NEO
        NeoConfig = neo.NeoConfig
        ' -- me deja solo dentro caso de ser extension --
        If (NeoConfig.deviceInfo.extension) Then
            ' The unlink command goes out only when the config reports the unit as an extension;
            ' otherwise releasing the mouse just restores the hover color.
            neo.foSetUnlinkNeoExtension()
        End If

    End Sub
#End Region

    '' send calibration command to backlight
    Private Sub ScreenCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScreenCalibrationToolStripMenuItem.Click
        neo.foSetOrderCalibration()
    End Sub


    ''' <summary>
    ''' These two menu items do nothing but set or clear EnableEMGCommands.
    ''' </summary>
    Private Sub EnableToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles EnableToolStripMenuItem.Click
        Me.EnableEMGCommands = True
    End Sub

    Private Sub DisableToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DisableToolStripMenuItem.Click
        Me.EnableEMGCommands = False
    End Sub

#Region " KeyDown de hidden features "

    '' wait a serial number of keys and unblock new tabs
    Private Sub textMensajes_KeyDown(sender As Object, e As KeyEventArgs) Handles textMensajes.KeyDown
        ' keyBuffer is Static, so letters typed in textMensajes accumulate across key presses;
        ' pressing Enter does not clear it.
        Static keyBuffer As String = String.Empty

        If (e.KeyCode = Keys.Enter) Then
            ' Needs the fixed keyword among the buffered letters and fewer than four tabs, so the
            ' Debug Tools tab is added only once; index 3 is then selected, which is the new tab
            ' when three tabs existed before.
            If (keyBuffer.Contains("MELDAREL")) And (Me.tabInfoPanel.TabPages.Count < 4) Then
                Me.tabInfoPanel.TabPages.Add("Debug Tools")
                Me.tabInfoPanel.TabPages(Me.tabInfoPanel.TabPages.Count - 1).BackColor = Color.Silver
                Me.tabInfoPanel.SelectedIndex = 3

                ' panelHiddenFeatures is moved into the new tab by changing its Parent and placed
                ' 5 pixels from the tab's top-left corner.
                Me.panelHiddenFeatures.Parent = Me.tabInfoPanel.TabPages(Me.tabInfoPanel.TabPages.Count - 1)
                Me.panelHiddenFeatures.Visible = True
                Me.panelHiddenFeatures.Location = New Point(5, 5)
            End If
        ElseIf ((CType(e.KeyCode, Integer) >= 65) And (CType(e.KeyCode, Integer) <= 90)) Or ((CType(e.KeyCode, Integer) >= 65) And (CType(e.KeyCode, Integer) <= 90)) Then
            ' Key codes 65 to 90 are Keys.A to Keys.Z, whose names are single letters, so each
            ' press appends one uppercase letter; digits and other keys are ignored without
            ' clearing the buffer.
            keyBuffer = keyBuffer & CType(e.KeyCode, Keys).ToString.ToUpper
            ' Keeps only the last eight letters typed, as many as the key has.
            If (keyBuffer.Length > 8) Then keyBuffer = keyBuffer.Substring(keyBuffer.Length - 8, 8)
        End If

    End Sub
    Private Sub ButtonDebug1_Click(sender As Object, e As EventArgs) Handles ButtonDebug1.Click
        Dim DebugTest(0) As Byte
        ' The numeric control's value is converted to one byte and sent as the single-byte payload
        ' of the debug test command.
        DebugTest(0) = Me.numTestValue1.Value
        neo.foSetEjecutaPruebaDebug(DebugTest)

    End Sub
    ''' <summary>
    ''' Sets every zone of the zone manager to 0 and each output to a level that falls by one step
    ''' per output number.
    ''' </summary>
    Private Sub ButtonDebug2_Click(sender As Object, e As EventArgs) Handles ButtonDebug2.Click
        Dim Zones() As UInt16
        Dim Zonesvol() As SByte
        Dim stepV As SByte
        Dim minimumSectionZV As SByte
        Dim outputFlag As Boolean

        stepV = -1
        minimumSectionZV = 0
        outputFlag = False
        Dim index As Integer

        If Not (neo.Connected) Then Return
        If (neo.NeoConfig.zm.zones Is Nothing) Then Return
        If (neo.NeoConfig.zm.outputs Is Nothing) Then Return

        '' fijar volumen de ZONAS de ZM
        ReDim Zones(neo.NeoConfig.zm.zones.Length - 1)
        ReDim Zonesvol(neo.NeoConfig.zm.zones.Length - 1)

        ' Zone numbers are sent 1-based, 1 to N for the N entries in zm.zones, all with the same
        ' volume.
        For index = 1 To Zones.Length
            Zones(index - 1) = CType(index, UInt16)
            Zonesvol(index - 1) = minimumSectionZV
        Next

        neo.foSetZoneVolume(Zones, Zonesvol, True)

        For index = 1 To neo.NeoConfig.zm.outputs.Length
            ' Output n gets minimumSectionZV + stepV * (n And 63): with 0 and -1, output 1 gets
            ' -1, output 10 gets -10, and output 64 returns to 0 because 64 And 63 is 0.
            neo.foSetOutputVolume(CType(index, UInt16), CType(minimumSectionZV + (stepV * (index And 63)), SByte), outputFlag)
        Next

    End Sub

    ''' <summary>
    ''' Same as ButtonDebug2 but starting from -10 for zones and outputs: output 3 gets -13, and the
    ''' lowest level, at n = 63, is -73, which still fits in an SByte.
    ''' </summary>
    Private Sub ButtonDebug3_Click(sender As Object, e As EventArgs) Handles ButtonDebug3.Click
        Dim Zones() As UInt16
        Dim Zonesvol() As SByte
        Dim stepV As SByte
        Dim minimumSectionZV As SByte
        Dim outputFlag As Boolean

        stepV = -1
        minimumSectionZV = -10
        outputFlag = False
        Dim index As Integer

        If Not (neo.Connected) Then Return
        If (neo.NeoConfig.zm.zones Is Nothing) Then Return
        If (neo.NeoConfig.zm.outputs Is Nothing) Then Return

        '' fijar volumen de ZONAS de ZM
        ReDim Zones(neo.NeoConfig.zm.zones.Length - 1)
        ReDim Zonesvol(neo.NeoConfig.zm.zones.Length - 1)

        For index = 1 To Zones.Length
            Zones(index - 1) = CType(index, UInt16)
            Zonesvol(index - 1) = minimumSectionZV
        Next

        neo.foSetZoneVolume(Zones, Zonesvol, True)

        For index = 1 To neo.NeoConfig.zm.outputs.Length
            neo.foSetOutputVolume(CType(index, UInt16), CType(minimumSectionZV + (stepV * (index And 63)), SByte), outputFlag)
        Next

    End Sub


#End Region


#Region " File Update Firmware Drag And Drop "

    ''' <summary>
    ''' One dropped file starts a firmware upload through foSetNEOFirmwareUpdate; only a dropped
    ''' list with more than one entry, or no file list at all, is ignored.
    ''' </summary>
    Private Sub btnSendFirmware_DragDrop(sender As Object, e As DragEventArgs) Handles btnFirmware.DragDrop
        Dim filenames() As String

        filenames = (CType(e.Data.GetData(DataFormats.FileDrop), String()))
        If (filenames Is Nothing) Then Return
        If (filenames.Length <> 1) Then Return

        ' When the returned "state" is 1, the firmware button switches to its Abort role, which
        ' btnFirmware_Click checks through sending_firmware_file, and the progress bar is shown
        ' from 0.
        If neo.foSetNEOFirmwareUpdate(filenames(0), True)("state") = 1 Then
            sending_firmware_file = True
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            btnFirmware.Text = "Abort"
            btnFirmware.ForeColor = Color.DarkRed
        End If

    End Sub

#End Region


End Class
