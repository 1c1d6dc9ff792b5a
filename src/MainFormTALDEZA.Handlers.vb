' Routes the main window's buttons to per-feature windows, each built with the shared device
' object neo and this form's location. Most windows open modally with ShowDialog and are disposed
' as soon as they close. The vumeter, measurement and zone manager windows are modeless and are
' reused until disposed, and the events window is rebuilt on each click. The matrix handlers keep
' the routing controls in step with the conexiones array and send changed routes to the device
' through foSetMatrix, using Automatico to tell user clicks from changes made in code. The log
' buttons get a file path from formLogViewer and render that file into textLogs.
Imports System.Threading
Imports MELDAREL.Device

Partial Public Class MainFormTALDEZA
    Inherits System.Windows.Forms.Form

#Region "Form Init End"
    ''' <summary>
    ''' Runs neo.pClose and then Dispose(True) only when neo exists, so with no device object this
    ''' method disposes nothing.
    ''' </summary>
    Public Overloads Sub Dispose()
        If neo IsNot Nothing Then
            neo.pClose()
            Dispose(True)
        End If
    End Sub
#End Region
    Private Sub MainFormTALDEZA_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the window goes through the parameterless Dispose above, which closes the device
        ' link before disposing the form.
        Dispose()
    End Sub
#Region "Button Click Handlers"
    Private Sub InputConfigurate(sender As Object, e As EventArgs) Handles btnInConf2.Click, btnInConf1.Click, btnInConf4.Click, btnInConf3.Click, _
        btnInConf6.Click, btnInConf5.Click, btnInConf8.Click, btnInConf7.Click
        ' Any error in the steps below is skipped and execution continues with the next statement.
        On Error Resume Next

        ' Buttons 1 to 8 map to channel numbers 1 to 8; a sender matching no button leaves conf at
        ' 0.
        Dim conf As Byte
        If sender.Equals(btnInConf1) Then
            conf = 1
        ElseIf sender.Equals(btnInConf2) Then
            conf = 2
        ElseIf sender.Equals(btnInConf3) Then
            conf = 3
        ElseIf sender.Equals(btnInConf4) Then
            conf = 4
        ElseIf sender.Equals(btnInConf5) Then
            conf = 5
        ElseIf sender.Equals(btnInConf6) Then
            conf = 6
        ElseIf sender.Equals(btnInConf7) Then
            conf = 7
        ElseIf sender.Equals(btnInConf8) Then
            conf = 8
        End If

        ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user has
        ' finished with it.
        Dim formInput As New formInputConfig(neo, conf, MyClass.Location)
        formInput.ShowDialog()
        formInput.Dispose()
        formInput = Nothing

    End Sub

    Private Sub OutputConfigurate(sender As Object, e As EventArgs) Handles btnOutConf1.Click, btnOutConf2.Click, btnOutConf3.Click, btnOutConf4.Click, btnOutConf5.Click, btnOutConf6.Click, btnOutConf7.Click, btnOutConf8.Click
        ' Same mapping as the input handler, but with no error suppression, so an error here is
        ' raised to the caller.
        Dim conf As Byte
        If sender.Equals(btnOutConf1) Then
            conf = 1
        ElseIf sender.Equals(btnOutConf2) Then
            conf = 2
        ElseIf sender.Equals(btnOutConf3) Then
            conf = 3
        ElseIf sender.Equals(btnOutConf4) Then
            conf = 4
        ElseIf sender.Equals(btnOutConf5) Then
            conf = 5
        ElseIf sender.Equals(btnOutConf6) Then
            conf = 6
        ElseIf sender.Equals(btnOutConf7) Then
            conf = 7
        ElseIf sender.Equals(btnOutConf8) Then
            conf = 8
        End If

        Dim formOutput As New formOutputConfig(neo, conf, Me.Location)
        formOutput.ShowDialog()
        formOutput.Dispose()
        formOutput = Nothing

    End Sub

    Private Sub btnOpenVumeters_Click(sender As Object, e As EventArgs) Handles btnOpenVumeters.Click
        ' A closed modeless form is disposed, so a stale reference is dropped here and a new
        ' window is created below.
        If vumetersPanel IsNot Nothing Then
            If vumetersPanel.IsDisposed Then vumetersPanel = Nothing
        End If
        ' Both statements after the colon belong to the Then part, so Show runs only for a newly
        ' created panel; an open one is just brought to the front.
        If vumetersPanel Is Nothing Then vumetersPanel = New formVumeters(neo, MyClass.Location) : vumetersPanel.Show()
        vumetersPanel.BringToFront()
    End Sub

    Private Sub btnSupervision_Click(sender As Object, e As EventArgs) Handles btnSupervision.Click
        Dim formSupervision As New formSupervisionConfig(neo, Me.Location)
        formSupervision.ShowDialog()
        formSupervision.Dispose()
    End Sub

    ''' <summary>
    ''' The ninth and tenth output buttons have their own handlers and open the record and monitor
    ''' forms instead of an output channel form.
    ''' </summary>
    Private Sub recordOutConfig(sender As Object, e As EventArgs) Handles btnOutConf9.Click
        Dim formRecord As New formRecordConfig(neo, Me.Location)
        formRecord.ShowDialog()
        formRecord.Dispose()
        formRecord = Nothing
    End Sub

    Private Sub monitorOutConfig(sender As Object, e As EventArgs) Handles btnOutConf10.Click
        Dim formMonitor As New formMonitorConfig(neo, Me.Location)
        formMonitor.ShowDialog()
        formMonitor.Dispose()
        formMonitor = Nothing
    End Sub

    Private Sub btnGPIOConfig_Click(sender As System.Object, e As System.EventArgs) Handles btnGPIOConfig.Click
        Dim formGPIO As New formGPIO(neo, Me.Location)
        formGPIO.ShowDialog()
        formGPIO.Dispose()
        formGPIO = Nothing
    End Sub

    ''' <summary>
    ''' All eight Cobranet buttons open the same form; sender is not read, so no channel number
    ''' reaches it.
    ''' </summary>
    Private Sub btnCobranetConfig_click(sender As Object, e As EventArgs) Handles btnConfigCobranet1.Click, btnConfigCobranet2.Click, btnConfigCobranet3.Click, btnConfigCobranet4.Click, btnConfigCobranet5.Click, btnConfigCobranet6.Click, btnConfigCobranet7.Click, btnConfigCobranet8.Click
        Dim formCobranet As New formCobranetConfig(neo, Me.Location)
        formCobranet.ShowDialog()
        formCobranet.Dispose()
        formCobranet = Nothing
        Return
    End Sub

    Private Sub btnCobranetInfo_Click(sender As Object, e As EventArgs) Handles btnCobranetInfo.Click
        Dim formCobranet As New formCobranetInfo(neo, Me.Location)
        formCobranet.ShowDialog()
        formCobranet.Dispose()
        formCobranet = Nothing
    End Sub

    Private Sub btnPrioInConfig_Click(sender As Object, e As EventArgs) Handles btnPrioConfig.Click
        Dim formCobranet As New formPrioInConfig(neo, Me.Location)
        formCobranet.ShowDialog()
        formCobranet.Dispose()
        formCobranet = Nothing
    End Sub

    Private Sub btnEvents_Click(sender As Object, e As EventArgs) Handles btnEvents.Click
        ' The previous events window is disposed before a new one replaces it, so this handler
        ' leaves at most one open.
        If formEvents IsNot Nothing Then formEvents.Dispose()
        formEvents = New formEvents(neo, Me.Location)
        formEvents.Show()
    End Sub

    Private Sub btnAudioMsg_Click(sender As Object, e As EventArgs) Handles btnAudioMsg.Click
        ' Errors while creating or showing the audio message dialog are skipped.
        On Error Resume Next
        Dim formAudio As New formAudioMessages(neo, Me.Location)
        formAudio.ShowDialog()
        formAudio.Dispose()
    End Sub

    Private Sub ButtonSystem_Click(sender As Object, e As EventArgs) Handles btnSystem.Click
        Dim formSystem As New formSystem(neo, Me.Location)
        formSystem.ShowDialog()
        formSystem.Dispose()
        formSystem = Nothing
    End Sub

    Private Sub btnAcsi_Click(sender As Object, e As EventArgs) Handles btnAcsi.Click
        Dim formAcsiDev As New formAcsiDevices(neo, Me.Location)
        formAcsiDev.ShowDialog()
        formAcsiDev.Dispose()
        formAcsiDev = Nothing
    End Sub

    Private Sub btnFirmware_Click(sender As Object, e As EventArgs) Handles btnFirmware.Click
        Dim formFirmware As New formFirmwareUpdate(neo, Me.Location)
        formFirmware.ShowDialog()
        formFirmware.Dispose()
        formFirmware = Nothing
    End Sub

    Private Sub btnAmpMeas_Click(sender As Object, e As EventArgs) Handles btnAmpMeas.Click
        If formAmpSup IsNot Nothing Then
            If formAmpSup.IsDisposed Then formAmpSup = Nothing
        End If
        ' Same reuse pattern as the vumeter panel: a new form is created and shown only when none
        ' exists or the last one was disposed.
        If formAmpSup Is Nothing Then formAmpSup = New formMeasurements(neo, Me.Location) : formAmpSup.Show()
        formAmpSup.BringToFront()
    End Sub

    Private Sub btnPresets_Click(sender As Object, e As EventArgs) Handles btnPresets.Click
        Dim formPre As New formPresets(neo, Me.Location)
        formPre.ShowDialog()
        formPre.Dispose()
        formPre = Nothing
    End Sub

    Private Sub btnAdauTest_Click(sender As Object, e As EventArgs) Handles btnAdauTest.Click
        Dim formtest As New formAdauTest(neo, Me.Location)
        formtest.ShowDialog()
        formtest.Dispose()
        formtest = Nothing
    End Sub

    Private Sub btnZoneManager_Click(sender As Object, e As EventArgs) Handles btnZoneManager.Click
        If formZM IsNot Nothing Then
            If formZM.IsDisposed Then formZM = Nothing
        End If
        ' Reuses the zone manager window while it is alive; otherwise a new one is created and
        ' shown.
        If formZM Is Nothing Then formZM = New formZoneManager(neo, Me.Location) : formZM.Show()
        formZM.BringToFront()
    End Sub

    Private Sub btnSerialPorts_Click(sender As Object, e As EventArgs) Handles btnSerialPorts.Click
        Dim formSerial As New formSerialPorts(neo, Me.Location)
        formSerial.ShowDialog()
        formSerial.Dispose()
        formSerial = Nothing
    End Sub
#End Region

#Region "MATRIX"
    Private Sub matrixInputSelectionChanged(sender As Object, e As EventArgs) Handles rbInput1.CheckedChanged, rbInput2.CheckedChanged, rbInput3.CheckedChanged, rbInput4.CheckedChanged, rbInput5.CheckedChanged, rbInput6.CheckedChanged, rbInput7.CheckedChanged, rbInput8.CheckedChanged, rbInput9.CheckedChanged, rbInput10.CheckedChanged, rbInput11.CheckedChanged, rbInput12.CheckedChanged, rbInput13.CheckedChanged, rbInput14.CheckedChanged, rbInput15.CheckedChanged, rbInput16.CheckedChanged
        ' Nothing happens before initialisation, and of the two CheckedChanged events a radio
        ' switch raises, only the newly checked one passes.
        If Not Iniciado Or Not sender.Checked Then Return

        ' Automatico is cleared so that setting output Checked below does not run
        ' matrixOutputSelectionChanged and send routing commands.
        Automatico = False
        SetLastActionTime()

        ' For example, checking rbInput3 gives entrada 2, and each output whose conexiones entry
        ' is 2 is checked and drawn in colorOn.
        Dim entrada As Byte = entradas.IndexOf(sender)
        For out As Byte = 0 To salidas.Count - 1
            If conexiones(out) = entrada Then
                lineas(out).BorderColor = colorOn
                salidas(out).Checked = True
            Else
                lineas(out).BorderColor = colorOff
                salidas(out).Checked = False
            End If
        Next

        Automatico = True
    End Sub
    Private Sub matrixOutputSelectionChanged(sender As Object, e As EventArgs) Handles chkOutput1.CheckedChanged, chkOutput2.CheckedChanged, chkOutput3.CheckedChanged, chkOutput4.CheckedChanged, chkOutput5.CheckedChanged, chkOutput6.CheckedChanged, chkOutput7.CheckedChanged, chkOutput8.CheckedChanged, chkOutput9.CheckedChanged, chkOutput10.CheckedChanged

        ' Only user changes reach this handler, because the input handler clears Automatico while
        ' it rewrites the output boxes.
        If Not Automatico Then Return
        SetLastActionTime()

        Dim salida As Byte = salidas.IndexOf(sender)
        Dim entrada As Byte

        ' Finds the selected input among the 16 radios; if none is checked, entrada stays 0.
        For i As Byte = 0 To 15
            If entradas(i).Checked Then
                entrada = i
                Exit For
            End If
        Next
        ' Moves the start of this output's line to the selected input's position, offset by
        ' margenInput.
        lineas(salida).StartPoint = CType(entradas(entrada).Location, Point) + margenInput
        lineas(salida).Visible = True
        lineas(salida).BorderColor = colorOn
        lineas(salida).BringToFront()
        ' Unchecking an output is undone, so every output stays routed to some input; the re-check
        ' raises this handler again, but conexiones already matches by then, so no second command
        ' is sent.
        sender.Checked = True

        ' The device takes 1-based numbers, so input index 2 and output index 4 become
        ' foSetMatrix(3, 5, False); nothing is sent when the route is unchanged.
        If conexiones(salida) <> entrada Then neo.foSetMatrix(entrada + 1, salida + 1, False)
        conexiones(salida) = entrada
    End Sub
#End Region

    Private Sub btnReadErrorLog_Click(sender As Object, e As System.EventArgs) Handles btnReadErrorLog.Click
        Dim formLog As New formLogViewer(neo, MyClass.Location, False)
        Dim logFile As String = Nothing
        ' The Static flag keeps its value across calls and makes a second click return while a
        ' read is running; the viewer form is still built before that check.
        Static isBusy As Boolean = False

        If isBusy Then Return
        isBusy = True
        ' The viewer is used only to obtain the file path and is disposed without being shown.
        logFile = formLog.GetLogFilePath
        formLog.Dispose() : formLog = Nothing
        ' Blocks the UI thread for 100 ms before the file is read and displayed.
        Thread.Sleep(100)
        writeLogFile2Screen(logFile)
        isBusy = False
    End Sub

    Private Sub btnClearErrorLog_Click(sender As System.Object, e As System.EventArgs) Handles btnClearErrorLog.Click
        ' Clearing is skipped unless the device is connected; the True flag is passed to the
        ' viewer, which is then shown modally.
        If Not neo.Connected Then Return
        SetLastActionTime()
        Dim formLog As New formLogViewer(neo, MyClass.Location, True)
        formLog.ShowDialog()
        formLog.Dispose() : formLog = Nothing

        Return
    End Sub

    Private Sub btnSaveLog_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveErrorLog.Click
        Dim s As New SaveFileDialog
        s.Filter = "Log files (*.txt)|*.txt|All files (*.*)|*.*"
        s.FilterIndex = 1
        If s.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' And does not short-circuit, so both conditions are always evaluated; the file is
            ' written only while the device is connected.
            If neo.Connected And textLogs.Text IsNot Nothing Then
                System.IO.File.WriteAllText(s.FileName, textLogs.Text)
            End If
        End If
        s.Dispose()
    End Sub

    ''' <summary>
    ''' Two formats. A .log file (the user log) is plain text shown line by line. Any other file is
    ''' decoded by foLogDecode into stNEO_LOG_ENTRY items.
    ''' </summary>
    Private Sub writeLogFile2Screen(logFileName As String)
        Dim log As New MELDAREL.Device.NEO240EN.stNEO_LOG_ENTRY
        Dim llista As Collection = Nothing
        Dim LsLines() As String = Nothing

        ' A null path or a missing file returns without touching textLogs, so the previous
        ' contents stay on screen.
        If logFileName Is Nothing Then Return

        If Not IO.File.Exists(logFileName) Then Return

        ' The extension comparison is case-sensitive, so a file ending in ".LOG" takes the decode
        ' path below.
        If IO.Path.GetExtension(logFileName) = ".log" Then

            textLogs.Text = ""

            LsLines = IO.File.ReadAllLines(logFileName)
            ' Numbering starts at 1 with three digits, so the first line shows as "#001 -> "
            ' followed by its text.
            For i As Integer = 1 To LsLines.Length
                textLogs.AppendText("#" & i.ToString("000") & " -> " & LsLines(i - 1) & vbNewLine)
            Next

            Exit Sub
        End If

        ' Makes the file's folder the process's current directory and keeps only the bare name for
        ' foLogDecode; the directory change lasts for the rest of the process.
        If logFileName.Contains("\") Then
            Dim sDirectory As String = logFileName.Substring(0, logFileName.LastIndexOf("\"))
            logFileName = logFileName.Substring(logFileName.LastIndexOf("\") + 1)

            System.IO.Directory.SetCurrentDirectory(sDirectory)
        End If

        ' The existence check now resolves the bare name against the new current directory.
        If logFileName IsNot Nothing And IO.File.Exists(logFileName) Then llista = neo.foLogDecode(logFileName) 'file decoded
        If llista IsNot Nothing Then
            textLogs.Text = Nothing
            Dim len As Integer = llista.Count
            ' A VB Collection is indexed from 1, so the loop runs from 1 to Count.
            For i As Integer = 1 To len
                log = CType(llista.Item(i), MELDAREL.Device.NEO240EN.stNEO_LOG_ENTRY)
                textLogs.AppendText("#" & i.ToString("000") & " -> " & log.fecha.ToString & " -> " & log.text & vbNewLine)
            Next
        Else
            ' A null result from foLogDecode shows this message in place of the log.
            textLogs.Text = "Nothing to show"
        End If

    End Sub
End Class
