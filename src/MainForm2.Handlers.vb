Imports System.IO
Imports MELDAREL.Device

Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The device connection that every handler here passes to its dialogs. It is replaced by a new
    ''' instance on each connect and set to Nothing on disconnect, so handlers that use it directly
    ''' must allow for Nothing.
    ''' </summary>
    Private WithEvents neo As NEO240EN

    ' Interface Functions
    ''' <summary>
    ''' Free NEOManager DLL Resources
    ''' </summary>
    Public Overloads Sub Dispose()
        ' The device is closed with pClose before Dispose(True) runs. Both calls happen only while
        ' a device object exists.
        If IsNothing(neo) = False Then
            neo.pClose()
            Call Dispose(True)
        End If
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Calls the parameterless Dispose overload above, so closing the form also closes any open
        ' device connection.
        Call Dispose()
    End Sub

    'Input Configuration
    Private Sub InputConfigurate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInConf1.Click, btnInConf2.Click, btnInConf3.Click, btnInConf4.Click, btnInConf5.Click, btnInConf6.Click, btnInConf7.Click, btnInConf8.Click
        ' Any runtime error from here on is skipped and execution continues at the next statement,
        ' including errors raised while the dialog is open.
        On Error Resume Next
        ' Buttons map to indices 1 through 8, so btnInConf3 gives 3. If the sender matches none of
        ' them, index keeps the Byte default of 0.
        Dim index As Byte
        If sender.Equals(btnInConf1) Then
            index = 1
        ElseIf sender.Equals(btnInConf2) Then
            index = 2
        ElseIf sender.Equals(btnInConf3) Then
            index = 3
        ElseIf sender.Equals(btnInConf4) Then
            index = 4
        ElseIf sender.Equals(btnInConf5) Then
            index = 5
        ElseIf sender.Equals(btnInConf6) Then
            index = 6
        ElseIf sender.Equals(btnInConf7) Then
            index = 7
        ElseIf sender.Equals(btnInConf8) Then
            index = 8
        End If
        ' The dialog gets the shared device object, the chosen index and the main form's location.
        ' ShowDialog blocks until the user closes it, and only then is the dialog disposed.
        Dim f As New formInputConfig(neo, index, Me.Location)
        f.ShowDialog()
        f.Dispose()
        f = Nothing
    End Sub

    'Output Configuration
    Private Sub OutputConfigurate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutConf1.Click, btnOutConf2.Click, btnOutConf3.Click, btnOutConf4.Click, btnOutConf5.Click, btnOutConf6.Click, btnOutConf7.Click, btnOutConf8.Click
        ' Same 1 to 8 mapping as the input buttons. Index stays 0 for an unmatched sender, and
        ' there is no error suppression in this handler.
        Dim index As Byte
        If sender.Equals(btnOutConf1) Then
            index = 1
        ElseIf sender.Equals(btnOutConf2) Then
            index = 2
        ElseIf sender.Equals(btnOutConf3) Then
            index = 3
        ElseIf sender.Equals(btnOutConf4) Then
            index = 4
        ElseIf sender.Equals(btnOutConf5) Then
            index = 5
        ElseIf sender.Equals(btnOutConf6) Then
            index = 6
        ElseIf sender.Equals(btnOutConf7) Then
            index = 7
        ElseIf sender.Equals(btnOutConf8) Then
            index = 8
        End If
        Dim f As New formOutputConfig(neo, index, Me.Location)
        f.ShowDialog()
        f.Dispose()
        f = Nothing
    End Sub

    Private Sub btnOpenVumeters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenVumeters.Click
        ' Single-window pattern: a panel the user has closed is disposed, so the reference is
        ' cleared and a new panel is built. A panel that is still open is reused and only brought
        ' to the front.
        If IsNothing(vumetersPanel) = False Then
            If vumetersPanel.IsDisposed = True Then vumetersPanel = Nothing
        End If
        If IsNothing(vumetersPanel) Then
            vumetersPanel = New formVumeters(neo, Me.Location)
            vumetersPanel.Show()
        End If
        vumetersPanel.BringToFront()
    End Sub

    Private Sub btnSupervision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupervision.Click
        ' Modal dialog with no index. It is disposed once the user closes it.
        Dim confSuper As New formSupervisionConfig(neo, Me.Location)
        confSuper.ShowDialog()
        confSuper.Dispose()
    End Sub

    Private Sub recordOutConfig(sender As Object, e As EventArgs) Handles btnOutConf9.Click
        Dim FormConfiguration As New formRecordConfig(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub monitorOutConfig(sender As Object, e As EventArgs) Handles btnOutConf10.Click
        Dim FormConfiguration As New formMonitorConfig(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnGPIOConfig_Click(sender As Object, e As EventArgs) Handles btnGPIOConfig.Click
        Dim FormConfiguration As New formGPIO(neo, Me.Location)
        ' Unlike its neighbours, this form is not shown modally here. It is handed to
        ' LoadNewSecondaryForm instead.
        LoadNewSecondaryForm(FormConfiguration)
    End Sub

    Private Sub btnCobranetConfig_click(sender As Object, e As EventArgs) Handles btnConfigCobranet1.Click, btnConfigCobranet2.Click, btnConfigCobranet3.Click, btnConfigCobranet4.Click, btnConfigCobranet5.Click, btnConfigCobranet6.Click, btnConfigCobranet7.Click, btnConfigCobranet8.Click
        ' All eight Cobranet buttons open the same form. The sender is not examined and no index
        ' is passed.
        Dim FormConfiguration As New formCobranetConfig(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnCobranetInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobranetInfo.Click
        Dim FormConfiguration As New formCobranetInfo(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnPrioInConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrioConfig.Click
        Dim FormConfiguration As New formPrioInConfig(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvents.Click
        ' Any earlier events window is disposed before the new one is made. Repeated clicks
        ' therefore replace the window instead of stacking copies.
        If IsNothing(Me.formEvents) = False Then Me.formEvents.Dispose()
        Me.formEvents = New formEvents(neo, Me.Location)
        Me.formEvents.Show()
    End Sub

    Private Sub btnAudioMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioMsg.Click
        ' Errors while building or showing the audio messages dialog are ignored.
        On Error Resume Next
        Dim FormConfiguration As New formAudioMessages(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
    End Sub

    Private Sub ButtonSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystem.Click
        Dim FormSystem As New formSystem(neo, Me.Location)
        FormSystem.ShowDialog()
        FormSystem.Dispose()
        FormSystem = Nothing
    End Sub

    Private Sub btnAcsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcsi.Click
        Dim formAcsiDev As New formAcsiDevices(neo, Me.Location)
        formAcsiDev.ShowDialog()
        formAcsiDev.Dispose()
        formAcsiDev = Nothing
    End Sub

    Private Sub btnFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirmware.Click
        Dim formFirmwareUp As New formFirmwareUpdate(neo, Me.Location)
        formFirmwareUp.ShowDialog()
        formFirmwareUp.Dispose()
        formFirmwareUp = Nothing
    End Sub

    Private Sub btnAmpMeas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAmpMeas.Click
        ' Same single-window reuse as the vumeters panel: recreate the form only if it was never
        ' made or has been disposed.
        If IsNothing(formAmpSup) = False Then
            If formAmpSup.IsDisposed = True Then formAmpSup = Nothing
        End If
        If IsNothing(formAmpSup) Then
            formAmpSup = New formMeasurements(neo, Me.Location)
            formAmpSup.Show()
        End If
        formAmpSup.BringToFront()
    End Sub

    Private Sub btnPresets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPresets.Click
        Dim FormConfiguration As New formPresets(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnAdauTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdauTest.Click
        Dim FormConfiguration As New formAdauTest(neo, Me.Location)
        FormConfiguration.ShowDialog()
        FormConfiguration.Dispose()
        FormConfiguration = Nothing
    End Sub

    Private Sub btnZoneManager_Click(sender As Object, e As EventArgs) Handles btnZoneManager.Click
        ' Same reuse pattern for the zone manager window.
        If IsNothing(formZM) = False Then
            If formZM.IsDisposed = True Then formZM = Nothing
        End If
        If IsNothing(formZM) Then
            formZM = New formZoneManager(neo, Me.Location)
            formZM.Show()
        End If
        formZM.BringToFront()
    End Sub

    ' Matrix Handling
    Private Sub matrixInputSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInput1.CheckedChanged, rbInput2.CheckedChanged, rbInput3.CheckedChanged, rbInput4.CheckedChanged, rbInput5.CheckedChanged, rbInput6.CheckedChanged, rbInput7.CheckedChanged, rbInput8.CheckedChanged, rbInput9.CheckedChanged, rbInput10.CheckedChanged, rbInput11.CheckedChanged, rbInput12.CheckedChanged, rbInput13.CheckedChanged, rbInput14.CheckedChanged, rbInput15.CheckedChanged, rbInput16.CheckedChanged
        ' The handler does nothing until Iniciado is set. When the selection moves, CheckedChanged
        ' fires for both the button losing its check and the one gaining it, so only the newly
        ' checked button is acted on.
        If (Iniciado = False) Or (Not sender.Checked) Then Exit Sub
        ' Clearing Automatico stops matrixOutputSelectionChanged from acting while this loop
        ' changes the output checkboxes in code. It is set back to True at the end.
        Automatico = False
        ' Reset the time
        Call SetLastActionTime()

        Dim IndexInput As Byte
        Dim przOutput As Byte

        ' Zero-based position of the clicked radio button in entradas, which is compared against
        ' the values stored in conexiones.
        IndexInput = entradas.IndexOf(sender)

        ' conexiones holds, for each output, the zero-based input routed to it. For example, with
        ' conexiones starting {2, 0, 2}, selecting rbInput3 (index 2) checks and highlights
        ' outputs 0 and 2 and dims output 1.
        For przOutput = 0 To salidas.Count - 1
            If (conexiones(przOutput) = IndexInput) Then
                lineas(przOutput).BorderColor = colorOn
                salidas(przOutput).Checked = True
            Else
                lineas(przOutput).BorderColor = colorOff
                salidas(przOutput).Checked = False
            End If
        Next
        Automatico = True
    End Sub

    Private Sub matrixOutputSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutput2.CheckedChanged, chkOutput1.CheckedChanged, chkOutput3.CheckedChanged, chkOutput4.CheckedChanged, chkOutput5.CheckedChanged, chkOutput6.CheckedChanged, chkOutput7.CheckedChanged, chkOutput8.CheckedChanged, chkOutput9.CheckedChanged, chkOutput10.CheckedChanged
        ' Skips changes made in code while matrixInputSelectionChanged is redrawing the outputs.
        If (Automatico = False) Then Exit Sub
        ' Reset the time
        Call SetLastActionTime()

        Dim przInput, przOutput, przInputLastOnt As Byte
        ' Zero-based index of the output checkbox that was clicked.
        przOutput = salidas.IndexOf(sender)
        ' Finds the first checked input radio button. Continue For skips unchecked ones, and Exit
        ' For stops at the first match, so rbInput5 checked gives 4. If none is checked, the value
        ' stays 0.
        For przInput = 0 To 15
            If entradas(przInput).Checked Then
                przInputLastOnt = przInput
            Else
                Continue For
            End If
            Exit For
        Next
        ' Now we have przInputLastOnt as the input route
        lineas(przOutput).StartPoint = CType(entradas(przInputLastOnt).Location, Point) + CType(margenInput, Size)
        ' The connector line for this output now starts at the selected input's location offset by
        ' margenInput. It is shown in the on colour above the other controls.
        lineas(przOutput).Visible = True
        lineas(przOutput).BorderColor = colorOn : lineas(przOutput).BringToFront()
        ' Check the checkbox (user interface only)
        sender.Checked = True
        ' send command to dll
        If (conexiones(przOutput) <> przInputLastOnt) Then neo.foSetMatrix(przInputLastOnt + 1, przOutput + 1, False)
        ' The device command above is sent only when the route actually changes, and it uses
        ' one-based numbers: input index 4 to output index 1 becomes foSetMatrix(5, 2, False). The
        ' stored route is updated after the comparison, so the comparison sees the old value. The
        ' checkbox is forced back to checked, so clicking a checked output reroutes it to the
        ' current input rather than disconnecting it.
        conexiones(przOutput) = przInputLastOnt
    End Sub

    ' Error Log
    Private Sub btnReadErrorLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadErrorLog.Click
        ' This viewer is created only to obtain the log file path and is never shown. The False
        ' argument differs from the clear handler's True.
        Dim formLog As New formLogViewer(neo, Me.Location, False)
        Dim fileName As String = Nothing
        ' The Static flag keeps its value between calls. While a read is in progress, further
        ' clicks leave immediately.
        Static logFile As Boolean

        If logFile = True Then Exit Sub
        logFile = True
        fileName = formLog.GetLogFilePath()
        formLog.Dispose()
        formLog = Nothing

        ' Blocks the UI thread for 100 ms before the file is read.
        Threading.Thread.Sleep(100)

        Call writeLogFile2Screen(fileName)
        ' The guard is released only when the read finishes. There is no error handling, so an
        ' exception in writeLogFile2Screen leaves the flag set.
        logFile = False
    End Sub

    Private Sub btnClearErrorLog_Click(sender As Object, e As EventArgs) Handles btnClearErrorLog.Click
        ' Reset the time
        If (neo Is Nothing) Then Exit Sub
        ' Clearing is offered only with a live, connected device.
        If (neo.Connected = False) Then Exit Sub
        Call SetLastActionTime()
        ' Unlike the read handler, this viewer is created with True and shown modally.
        Dim formLog As New formLogViewer(neo, Me.Location, True)
        formLog.ShowDialog()
        formLog.Dispose()
        formLog = Nothing
    End Sub

    Private Sub btnSaveLog_Click(sender As Object, e As EventArgs) Handles btnSaveErrorLog.Click
        Dim saveF As New SaveFileDialog()
        saveF.Filter = "Log files (*.txt)|*.txt|All files (*.*)|*.*"
        saveF.FilterIndex = 1
        If saveF.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A file is written only when a device is connected and the log box text is not
            ' Nothing. Otherwise the chosen file name is silently ignored.
            If (Not neo Is Nothing) AndAlso (neo.Connected = True) And (textLogs.Text Is Nothing = False) Then
                File.WriteAllText(saveF.FileName, textLogs.Text)
            End If
        End If
        saveF.Dispose()
    End Sub

    Private Sub writeLogFile2Screen(ByVal logFileName As String)
        Dim fE As NEO240EN.stNEO_LOG_ENTRY
        Dim collectionE As Microsoft.VisualBasic.Collection = Nothing
        Dim i As Integer
        Dim pathDirectory As String
        Dim strR() As String = Nothing

        ' A missing path or a file that does not exist leaves the log box unchanged.
        If (logFileName Is Nothing) Then Exit Sub
        If (File.Exists(logFileName) = False) Then Exit Sub

        ' === Download the log and put into the application ===
        If Path.GetExtension(logFileName) = ".log" Then
            ' Looking for a ".log" file and reading directly into textBox
            textLogs.Text = ""
            ' A ".log" file is shown line by line with no decoding. The third line appears as
            ' "#003 -> ...".
            strR = File.ReadAllLines(logFileName)
            ' Lines are numbered from 1 and padded to three digits. A file of more than 999 lines
            ' produces wider numbers such as "#1000".
            For i = 1 To strR.Length
                textLogs.AppendText("#" & (i).ToString("000") & " -> " & strR(i - 1) & Chr(13) & Chr(10))
            Next
        Else
            ' Read log and prints every element in the textBox
            If logFileName.Contains("\") Then
                ' The path is split at its last backslash, and the process's current directory is
                ' set to that folder. foLogDecode then receives only the bare file name. The
                ' current directory stays changed for the rest of the application.
                pathDirectory = logFileName.Substring(0, logFileName.LastIndexOf("\"))
                logFileName = logFileName.Substring(logFileName.LastIndexOf("\") + 1)
                Directory.SetCurrentDirectory(pathDirectory)
            End If
            ' foLogDecode returns a Microsoft.VisualBasic Collection of decoded entries, or
            ' Nothing. A file missing from the new current directory leaves collectionE as
            ' Nothing.
            If (Not logFileName Is Nothing) And (File.Exists(logFileName) = True) Then collectionE = neo.foLogDecode(logFileName)
            If (Not collectionE Is Nothing) Then
                textLogs.Text = Nothing
                ' A Microsoft.VisualBasic Collection is one-based, so the loop runs 1 to Count.
                ' Each item is read as stNEO_LOG_ENTRY and printed with its fecha and text.
                For i = 1 To collectionE.Count
                    fE = collectionE.Item(i)
                    textLogs.AppendText("#" & (i).ToString("000") & " -> " & fE.fecha.ToString() & " -> " & fE.text & Chr(13) & Chr(10))
                Next
            Else
                ' Shown when decoding produced no collection.
                textLogs.Text = "Nothing to show"
            End If
        End If
    End Sub

    ' Components of common use (forms and buttons)
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        ' The first character of the button text picks the action: "C" connects and any other text
        ' disconnects. Before connecting, any existing device object is closed and dropped, so
        ' only one connection is held.
        If btnConectar.Text(0) = "C" Then
            If IsNothing(neo) = False Then
                neo.pClose()
                neo = Nothing
            End If
            neo = New NEO240EN
            ' Connects to the address typed in textIP, then applies the broadcast setting. The
            ' refresh timer is started at 500 ms.
            neo.foConnect(textIP.Text, 60000, False)
            neo.BroadcastMode = chkBroadcastMode.Checked
            TimerRefresco.Interval = 500
            TimerRefresco.Start()
            Call SetLastActionTime()
        Else
            If IsNothing(neo) = False Then
                neo.pClose()
                neo = Nothing
            End If
        End If
    End Sub

    Private Sub txtIP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textIP.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter in the IP box acts like clicking the connect button. Handled stops the key
            ' from receiving further default processing.
            btnConectar_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ' === MENU PASSWORD && RESET ===
    ''' <summary>
    ''' Disable access Level 2 from DEVICE
    ''' </summary>
    Private Sub DisableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnableL2ToolStripMenuItem.Click
        ' Despite its name, this handles EnableL2ToolStripMenuItem and passes True. Like the other
        ' menu commands here, it runs only after start-up, with a device object that is connected.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        neo.foSetPassL2Enable(True, False)
    End Sub

    ''' <summary>
    ''' Enable access Level 2 from DEVICE
    ''' </summary>
    Private Sub EnableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableL2ToolStripMenuItem.Click
        ' This handles DisableL2ToolStripMenuItem and passes False to the same call.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        neo.foSetPassL2Enable(False, False)
    End Sub

    ' Disables access Level 3 from DEVICE
    Private Sub EnableL3ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EnableL3ToolStripMenuItem1.Click
        ' Handles the Enable level 3 menu item and passes True. The guards are the same as for
        ' level 2.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        neo.foSetPassL3Enable(True, False)
    End Sub
    ' Enables access Level 3 from DEVICE
    Private Sub DisableL3ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DisableL3ToolStripMenuItem1.Click
        ' Handles the Disable level 3 menu item and passes False.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        neo.foSetPassL3Enable(False, False)
    End Sub
    ' Software Reset of the Application
    Private Sub NEOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEOToolStripMenuItem.Click
        ' After the reset command, the timer is stopped and restarted at 3000 ms instead of 500.
        ' The reconnect flag and a step counter of 0 are set before it restarts. The status label
        ' shows "Working" in the meantime.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        Call SetLastActionTime()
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
    ' Software Reset of the ETX Board
    Private Sub ETXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ETXToolStripMenuItem.Click
        ' Same sequence as the application reset above, but sends foSetResetETX and logs a
        ' different message.
        If Iniciado = False Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If neo.Connected = False Then Exit Sub
        Call SetLastActionTime()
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

End Class
