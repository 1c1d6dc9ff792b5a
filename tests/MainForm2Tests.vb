Imports System.IO
Imports MELDAREL.Device
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>Helpers for the main windows' tests (MainForm2, MainFormTALDEZA).</summary>
Public MustInherit Class MainWindowTests

    ''' <summary>Ui.Run, leaving the config.txt the window writes as it was before.</summary>
    Protected Shared Sub RunMain(body As Action)
        Dim config As String = Path.GetFullPath("config.txt")
        ' Nothing records that no config.txt existed, so the Finally deletes the file the window
        ' creates; an existing empty file is written back as empty.
        Dim before As String = If(File.Exists(config), File.ReadAllText(config), Nothing)
        Try
            Ui.Run(body)
        Finally
            If before Is Nothing Then File.Delete(config) Else File.WriteAllText(config, before)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the click and returns the modal window it opened (Nothing if none); look gets the
    ''' window and must close it, otherwise it is closed at once.
    ''' </summary>
    Protected Shared Function Modal(click As Action, Optional look As Action(Of Form) = Nothing) As Form
        Dim found As Form = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it still fires while click is blocked
        ' inside the modal window's message loop.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If found Is Nothing Then Return
                                   ' Stopped before look runs, so no later tick hands the same
                                   ' window to look again.
                                   timer.Stop()
                                   ' Closing the modal ends its loop and lets click return; if
                                   ' look leaves it open, click never returns.
                                   If look Is Nothing Then found.Close() Else look(found)
                               End Sub
        timer.Start()
        click()
        ' Disposed after click returns, so no tick closes windows the caller opens later.
        timer.Dispose()
        Return found
    End Function

    ''' <summary>The texts of the message boxes shown while the action's events arrive (count of them).</summary>
    Protected Shared Function Boxes(action As Action, count As Integer) As List(Of String)
        Dim texts As New List(Of String)
        ' A closed box can still be listed on the next tick; the set stops its text being counted
        ' twice.
        Dim seen As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' ToList copies the list first, since Close changes OpenForms
                                   ' during the loop.
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm" AndAlso f.Visible).ToList
                                       ' Each text reads caption, colon, message, e.g. "Error:
                                       ' File transfer aborted".
                                       If seen.Add(box) Then texts.Add(box.Text & ": " & Ui.Field(box, "msgbox_text"))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        action()
        ' Events may arrive after action returns, so the wait runs until count texts are in; its
        ' result is not checked here, so fewer texts can come back.
        Ui.Pump(Function() texts.Count >= count)
        timer.Dispose()
        ' Sorted because boxes can come in any order; callers compare with an alphabetical list,
        ' "Error: ..." before "Info: ...".
        texts.Sort()
        Return texts
    End Function

    ''' <summary>The main window (MainForm2 or MainFormTALDEZA) as the start opens it, connected to the factory-fresh unit and Ready.</summary>
    Protected Shared Function Started(Of T As {Form, New})() As T
        ' The driver from Ui.FreshUnit is closed with pClose at once; the window then makes its
        ' own connection through its controls.
        Ui.FreshUnit().pClose()
        Dim form As New T
        form.Show()
        ' Find with True also searches nested containers, and Single throws unless exactly one
        ' control has the name, in either window type.
        Dim named = Function(name As String) form.Controls.Find(name, True).Single()
        named("textIP").Text = Ui.UNIT_IP
        CType(named("btnConectar"), Button).PerformClick()
        Assert.True(Ui.Pump(Function() named("labelConnected").Text = "Ready"))
        Return form
    End Function

    ''' <summary>The unit's user log, downloaded through another driver.</summary>
    Protected Shared Function UserLog() As String
        Return File.ReadAllText(Ui.Download("user.log", "mainwindows_user.log"))
    End Function

End Class

Public Class MainForm2Tests
    Inherits MainWindowTests

    ''' <summary>
    ''' Fixes the type argument of the base Started, so the tests reach MainForm2's controls
    ''' directly.
    ''' </summary>
    Private Shared Function Started() As NEOAPP.MainForm2
        Return MainWindowTests.Started(Of NEOAPP.MainForm2)()
    End Function

    <Fact>
    Public Sub ConnectShowsTheUnitSavesTheAddressAndDisconnects()
        RunMain(Sub()
                Dim form = Started()
                Assert.Equal("Disconnect", form.btnConectar.Text)
                Assert.Contains("Model: NEO240EN", form.textMensajes.Text)
                Assert.Contains("MAC: 00:50:C2:00:00:01", form.textMensajes.Text)
                Assert.False(form.textIP.Enabled)
                ' A second window must start with the address the first one saved; RunMain
                ' restores config.txt afterwards.
                Dim again As New NEOAPP.MainForm2
                again.Show()
                Assert.Equal(Ui.UNIT_IP, again.textIP.Text)
                form.btnConectar.PerformClick()
                ' The disconnect may finish after the click, so the caption is polled before the
                ' other checks.
                Assert.True(Ui.Pump(Function() form.btnConectar.Text = "Connect"))
                Assert.Equal("Disconnected", form.labelConnected.Text)
                Assert.True(form.textIP.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MatrixShowsTheUnitsRoutesAndSendsNewOnes()
        RunMain(Sub()
                ' A separate driver changes the route, so the window must notice it on its own.
                Dim other As NEO240EN = Ui.FreshUnit()
                Dim form = Started()
                Dim lineas As ArrayList = Ui.Field(form, "lineas")
                ' The margin, stored as a Point, becomes a Size so it can be added to a Location:
                ' a line starts at its input button's corner plus this offset.
                Dim margin As New Size(CType(Ui.Field(form, "margenInput"), Point))
                ' Routes input 3 to output 2; lineas is zero-based by output, so lineas(1) is
                ' output 2's line and lineas(8) is output 9's.
                other.foSetMatrix(3, 2, False)
                Assert.True(Ui.Pump(Function() CType(lineas(1), LineShape).StartPoint = form.rbInput3.Location + margin))
                Assert.True(CType(lineas(1), LineShape).Visible)
                Assert.False(CType(lineas(8), LineShape).Visible)
                ' Choosing an input checks exactly the outputs it feeds, output 2 here and not
                ' output 1.
                form.rbInput3.Checked = True
                Assert.True(form.chkOutput2.Checked)
                Assert.False(form.chkOutput1.Checked)
                form.rbInput5.Checked = True
                ' With input 5 chosen, checking output 4 sends the route; salida is zero-based, so
                ' salida(3) is output 4.
                form.chkOutput4.Checked = True
                Assert.Equal(5, other.NeoConfig.adau.matrix.salida(3))
                Assert.Equal(form.rbInput5.Location + margin, CType(lineas(3), LineShape).StartPoint)
            End Sub)
    End Sub

    ''' <summary>Read Log: the log the viewer's button downloads, as the window shows it.</summary>
    Private Shared Function ReadLog(form As NEOAPP.MainForm2, button As Func(Of NEOAPP.formLogViewer, Button)) As String
        ' Read Log opens the viewer modally; look clicks the given log button, then Boxes waits
        ' for the one message box before the text is read.
        Boxes(Sub() Modal(Sub() form.btnReadErrorLog.PerformClick(), Sub(viewer) button(CType(viewer, NEOAPP.formLogViewer)).PerformClick()), 1)
        Return form.textLogs.Text
    End Function

    <Fact>
    Public Sub ReadLogShowsTheUnitsDecodedAndPlainLogs()
        RunMain(Sub()
                Dim form = Started()
                ' Writing a file the unit lacks puts a known failure at the end of its error log.
                Ui.Connect().foUdpFileWriteToETXSD("absent.bin")
                form.tabInfoPanel.SelectedTab = form.tabLogs
                Assert.Matches("#\d{3} -> .+ -> File transfer failed: absent.bin", ReadLog(form, Function(v) v.btnERR))
                Assert.Matches("^#001 -> \d{4}-\d\d-\d\d ", ReadLog(form, Function(v) v.btnPA))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearLogClearsTheChosenLog()
        RunMain(Sub()
                Dim form = Started()
                form.tabInfoPanel.SelectedTab = form.tabLogs
                Modal(Sub() form.btnClearErrorLog.PerformClick(), Sub(viewer) CType(viewer, NEOAPP.formLogViewer).btnERR.PerformClick())
                Assert.Contains("Log cleared: logERR.bin", UserLog())
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveLogWritesTheShownLog()
        RunMain(Sub()
                Dim form = Started()
                ' VB names are case-insensitive, so this local hides the File class and IO.File is
                ' written out below.
                Dim file As String = Path.Combine(Path.GetTempPath, "mf2_saved.txt")
                ' Deleted first so the final read proves this save wrote it.
                IO.File.Delete(file)
                form.tabInfoPanel.SelectedTab = form.tabLogs
                form.textLogs.Text = "#001 -> entry"
                Modal(Sub() form.btnSaveErrorLog.PerformClick(), Sub(dialog)
                                                                      ' The dialog's owner field holds the save dialog;
                                                                      ' the path is typed into its fileNameComboBox and
                                                                      ' its openSaveButton is pressed.
                                                                      Dim save As Object = Ui.Field(dialog, "owner")
                                                                      CType(Ui.Field(save, "fileNameComboBox"), ComboBox).Text = file
                                                                      CType(Ui.Field(save, "openSaveButton"), Button).PerformClick()
                                                                  End Sub)
                Assert.Equal("#001 -> entry", IO.File.ReadAllText(file))
            End Sub)
    End Sub

    <Fact>
    Public Sub PasswordMenusEnableAndDisableTheLevels()
        RunMain(Sub()
                Dim other As NEO240EN = Ui.Connect()
                Dim form = Started()
                ' Level 2 and level 3 are switched independently, read back through the other
                ' driver after each click.
                form.EnableL2ToolStripMenuItem.PerformClick()
                Assert.True(other.NeoConfig.deviceInfo.passL2Enable)
                Assert.False(other.NeoConfig.deviceInfo.passL3Enable)
                form.EnableL3ToolStripMenuItem1.PerformClick()
                Assert.True(other.NeoConfig.deviceInfo.passL3Enable)
                form.DisableL2ToolStripMenuItem.PerformClick()
                form.DisableL3ToolStripMenuItem1.PerformClick()
                Assert.False(other.NeoConfig.deviceInfo.passL2Enable)
                Assert.False(other.NeoConfig.deviceInfo.passL3Enable)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetMenusRestartTheUnitAndReconnect()
        RunMain(Sub()
                Dim form = Started()
                form.NEOToolStripMenuItem.PerformClick()
                Assert.Contains("Reset Command Sent", form.textMensajes.Text)
                Assert.True(Ui.Pump(Function() form.textMensajes.Text.Contains("Reconnecting"), 10))
                Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Ready"))
                form.ETXToolStripMenuItem.PerformClick()
                Assert.Contains("Reset Command Sent To ETX", form.textMensajes.Text)
                ' A regex dot skips newlines, so (.|\n)* spans lines while keeping the software
                ' reset before the ETX reset.
                Assert.Matches("Software reset(.|\n)*ETX reset", UserLog())
            End Sub)
    End Sub

    <Fact>
    Public Sub FrontalResetCalibrationAndDebugTestReachTheUnit()
        RunMain(Sub()
                Dim form = Started()
                form.FrontalToolStripMenuItem.PerformClick()
                Assert.Contains("Reset Command Sent To Frontal", form.textMensajes.Text)
                form.ScreenCalibrationToolStripMenuItem.PerformClick()
                ' The two values go with the debug test and show in the log as "Debug test 7 200",
                ' after the reset and the calibration.
                form.numTestValue1.Value = 7
                form.numTestValue2.Value = 200
                form.ButtonTest.PerformClick()
                Assert.Matches("Front panel reset(.|\n)*Screen calibration ordered(.|\n)*Debug test 7 200", UserLog())
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationButtonsOpenTheirWindows()
        RunMain(Sub()
                Dim form = Started()
                ' Each button is paired with the modal type it must open; Modal closes each at
                ' once and returns it for the check.
                Dim modals As New Dictionary(Of Button, Type) From {
                    {form.btnInConf1, GetType(NEOAPP.formInputConfig)}, {form.btnOutConf1, GetType(NEOAPP.formOutputConfig)},
                    {form.btnOutConf9, GetType(NEOAPP.formRecordConfig)}, {form.btnOutConf10, GetType(NEOAPP.formMonitorConfig)},
                    {form.btnConfigCobranet1, GetType(NEOAPP.formCobranetConfig)}, {form.btnSupervision, GetType(NEOAPP.formSupervisionConfig)},
                    {form.btnPrioConfig, GetType(NEOAPP.formPrioInConfig)}, {form.btnAdauTest, GetType(NEOAPP.formAdauTest)},
                    {form.btnAudioMsg, GetType(NEOAPP.formAudioMessages)}, {form.btnSystem, GetType(NEOAPP.formSystem)},
                    {form.btnAcsi, GetType(NEOAPP.formAcsiDevices)}, {form.btnFirmware, GetType(NEOAPP.formFirmwareUpdate)},
                    {form.btnPresets, GetType(NEOAPP.formPresets)}}
                For Each pair In modals
                    Assert.IsType(pair.Value, Modal(Sub() pair.Key.PerformClick()))
                Next
                ' These open modelessly; btnZoneManager is clicked twice and must still give one
                ' window.
                For Each b In {form.btnOpenVumeters, form.btnAmpMeas, form.btnEvents, form.btnZoneManager, form.btnZoneManager}
                    b.PerformClick()
                Next
                Dim open = Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name).ToList
                For Each name In {"formVumeters", "formMeasurements", "formEvents", "formZoneManager"}
                    ' Assert.Single with a value counts equal items, so each name must occur
                    ' exactly once.
                    Assert.Single(open, name)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub WithNoUnitTheWindowsWorkAndCloseAndABinLogIsDecoded()
        RunMain(Sub()
                ' Switching the audio test mode on and off through a separate driver fills the
                ' fault log, which is downloaded before any window exists.
                Dim neo As NEO240EN = Ui.Connect()
                neo.foSetAudioTestMode(True, 1, 1)
                neo.foSetAudioTestMode(False, 1, 1)
                Dim bin As String = Ui.Download("logFLT.bin", "mainform2_nounit.bin")
                ' This window never connects; the clicks below must work without a unit.
                Dim form As New NEOAPP.MainForm2
                form.Show()
                form.btnClearErrorLog.PerformClick()
                Modal(Sub() form.btnSaveErrorLog.PerformClick())
                form.btnAmpMeas.PerformClick()
                Dim measurements = Application.OpenForms.OfType(Of NEOAPP.formMeasurements).Single()
                measurements.btnGo.PerformClick()
                measurements.btnBack.PerformClick()
                Assert.True(measurements.IsDisposed)
                form.btnGPIOConfig.PerformClick()
                CType(form.Panel1.Controls(0), NEOAPP.formGPIO).btnBack.PerformClick()
                Assert.Empty(form.Panel1.Controls)
                form.tabInfoPanel.SelectedTab = form.tabLogs
                ' look calls the viewer's ReadLogFromFile with the downloaded file, so the .bin
                ' log is decoded without a unit.
                Modal(Sub() form.btnReadErrorLog.PerformClick(), Sub(viewer) Ui.Invoke(viewer, "ReadLogFromFile", bin))
                Assert.Matches("^#\d{3} -> .+ -> Fault cleared$", form.textLogs.Lines.Where(Function(l) l <> "").Last)
                form.Button1.PerformClick()
                Ui.Wait(0.5)
                Assert.IsType(Of NEOAPP.formRecordConfig)(Assert.Single(form.Panel1.Controls))
            End Sub)
    End Sub

    <Fact>
    Public Sub PanelButtonsShowOneWindowInThePanel()
        RunMain(Sub()
                Dim form = Started()
                form.Button1.PerformClick()
                Dim first As Form = form.Panel1.Controls(0)
                Assert.IsType(Of NEOAPP.formRecordConfig)(first)
                form.Button2.PerformClick()
                ' Showing another window in Panel1 disposes the previous one.
                Assert.True(first.IsDisposed)
                Assert.IsType(Of NEOAPP.formMonitorConfig)(Assert.Single(form.Panel1.Controls))
                form.btnGPIOConfig.PerformClick()
                Assert.IsType(Of NEOAPP.formGPIO)(Assert.Single(form.Panel1.Controls))
            End Sub)
    End Sub

    <Fact>
    Public Sub TransferEventsAreShownAsMessages()
        RunMain(Sub()
                Dim form = Started()
                Dim neo As NEO240EN = Ui.Field(form, "_neo")
                Dim file As String = Path.Combine(Path.GetTempPath, "mf2_transfer.log")
                ' Five calls but four boxes awaited; sorting means the expected list says nothing
                ' about which call raised which.
                Dim shown = Boxes(Sub()
                                      neo.foUdpFileReadFromETXSD("user.log", Path.GetTempPath, file)
                                      neo.foUdpFileReadFromETXSD("user.log", Path.GetTempPath, file)
                                      neo.foUdpFileAbortTransfers()
                                      neo.foUdpFileWriteToETXSD(file & ".absent")
                                      neo.foUdpFileReadFromETXSD("user.log", Path.GetTempPath, file)
                                  End Sub, 4)
                Assert.Equal({"Error: File transfer aborted", "Error: File transfer denied", "Error: File transfer error", "Info: File transfer success"}, shown)
            End Sub)
    End Sub

End Class
