Imports System.IO
Imports MELDAREL.Device
Imports NEOAPP

''' <summary>
''' Each test runs through RunMain, whose watcher closes or answers every modal window MainForm
''' opens and names it in Dialogs, so tests check the dialogs afterwards by name.
''' </summary>
Public Class MainFormTests

    ''' <summary>The modal windows (by type name) and message boxes (by text) MainForm opened.</summary>
    Private Shared ReadOnly Dialogs As New List(Of String)
    ''' <summary>When set, is given the next modal window, which is then left open, instead of closing it.</summary>
    Private Shared Answer As Action(Of Form)

    ''' <summary>
    ''' Runs the body with MainForm shown; every modal window or message box it opens is closed at
    ''' once (or given to Answer) and named in Dialogs. Closes MainForm and puts config.txt back as it was.
    ''' </summary>
    Private Shared Sub RunMain(body As Action(Of MainForm))
        Ui.Run(Sub()
                   ' Read relative to the current directory; Nothing means no file existed, and
                   ' the Finally then deletes the one left behind.
                   Dim config As String = If(File.Exists("config.txt"), File.ReadAllText("config.txt"), Nothing)
                   ' The window given to Answer is remembered so later ticks neither record it
                   ' again nor close it while Answer's code works on it.
                   Dim answered As Form = Nothing
                   Dim watcher As New Timer With {.Interval = 50}
                   AddHandler watcher.Tick, Sub()
                                                ' ToList copies the open forms first, since closing
                                                ' one changes OpenForms during the loop.
                                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x IsNot answered).ToList
                                                    ' Message boxes are named by text, other windows by
                                                    ' type name, e.g. "File transfer aborted" or
                                                    ' "formLogViewer".
                                                    Dialogs.Add(If(f.GetType.Name = "MessageBoxForm", CStr(Ui.Field(f, "msgbox_text")), f.GetType.Name))
                                                    If Answer Is Nothing Then
                                                        f.Close()
                                                    Else
                                                        answered = f
                                                        Dim look As Action(Of Form) = Answer
                                                        ' Cleared before look runs, so an answer serves one
                                                        ' window; a modal opened meanwhile is closed as
                                                        ' usual unless look sets a new Answer.
                                                        Answer = Nothing
                                                        look(f)
                                                    End If
                                                Next
                                            End Sub
                   ' Dialogs and Answer are shared by all tests, so they are reset before each
                   ' window opens.
                   Dialogs.Clear()
                   Answer = Nothing
                   ' Started before MainForm is created so dialogs opened while it shows are
                   ' caught too.
                   watcher.Start()
                   Dim form As New MainForm
                   Try
                       form.Show()
                       body(form)
                   Finally
                       watcher.Dispose()
                       ' A test may already have closed MainForm; closing a disposed form would
                       ' throw.
                       If Not form.IsDisposed Then form.Close()
                       If config Is Nothing Then File.Delete("config.txt") Else File.WriteAllText("config.txt", config)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Connects MainForm as the user does and waits for "Ready".</summary>
    Private Shared Sub Connect(form As MainForm, Optional ip As String = Ui.UNIT_IP)
        form.textIP.Text = ip
        form.btnConectar.PerformClick()
        Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Ready"))
    End Sub

    <Fact>
    Public Sub TheAddressIsCheckedConnectsWithEnterAndIsKeptForTheNextStart()
        RunMain(Sub(form)
                    ' An address of three parts turns the text red and disables the button.
                    form.textIP.Text = "127.0.0"
                    Assert.Equal(Color.Red, form.textIP.ForeColor)
                    Assert.False(form.btnConectar.Enabled)
                    form.textIP.Text = Ui.UNIT_IP
                    ' Character 13 is Enter; pressing it in textIP connects as the button does.
                    Ui.Invoke(form, "txtIP_KeyPress", form.textIP, New KeyPressEventArgs(ChrW(13)))
                    Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Ready"))
                    Assert.Equal("Disconnect", form.btnConectar.Text)
                    ' A separate driver reads the unit's own details, each of which must appear in
                    ' textMensajes.
                    Dim info = Ui.Connect().NeoConfig.deviceInfo
                    ' The MAC is two hex digits per byte joined by colons, e.g. bytes 0, 80, 194
                    ' give "00:50:C2".
                    For Each line In {"Model: " & info.modelo, "AP Ver: " & info.ap_ver, "SO Ver: " & info.so_ver, "Serial: " & info.serial, "Place: " & info.place,
                                      "MAC: " & String.Join(":", info.mac.Select(Function(b) b.ToString("X2")))}
                        Assert.Contains(line, form.textMensajes.Text)
                    Next
                    ' A new MainForm must start with the address this connect saved; RunMain
                    ' restores config.txt afterwards.
                    Dim nextStart As New MainForm
                    nextStart.Show()
                    Assert.Equal(Ui.UNIT_IP, nextStart.textIP.Text)
                    form.btnConectar.PerformClick()
                    ' The disconnect completes after the click, so both conditions are polled
                    ' together.
                    Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Disconnected" AndAlso form.textIP.Enabled))
                    Assert.Equal("Connect", form.btnConectar.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub AnAbsentUnitStaysBoundButNeverReady()
        RunMain(Sub(form)
                    ' After two seconds at this address the driver is still not connected, yet the
                    ' window keeps its connected layout: Disconnect shown and textIP locked.
                    form.textIP.Text = "127.0.0.9"
                    form.btnConectar.PerformClick()
                    Ui.Wait(2)
                    Assert.NotEqual("Ready", form.labelConnected.Text)
                    Assert.False(CType(Ui.Field(form, "_neo"), NEO240EN).Connected)
                    Assert.Equal("Disconnect", form.btnConectar.Text)
                    Assert.False(form.textIP.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub AnOutputClickedRoutesTheChosenInputToItAndReachesTheUnit()
        RunMain(Sub(form)
                    ' A fresh unit gives a known start: output 3's line is shown, and input 3
                    ' feeds output 3 and not output 5.
                    Ui.FreshUnit()
                    Connect(form)
                    ' lineas holds Object items, so Visible, BorderColor and StartPoint below are
                    ' late-bound; index 2 is output 3.
                    Dim lineas As ArrayList = Ui.Field(form, "lineas")
                    Assert.True(Ui.Pump(Function() lineas(2).Visible))
                    form.rbInput3.Checked = True
                    Assert.True(form.chkOutput3.Checked)
                    Assert.False(form.chkOutput5.Checked)
                    Assert.Equal(Color.Chocolate, lineas(2).BorderColor)
                    form.chkOutput5.Checked = True
                    ' With input 3 chosen, checking output 5 sends the route; salida is
                    ' zero-based, so salida(4) is output 5.
                    Assert.Equal(3, Ui.Connect().NeoConfig.adau.matrix.salida(4))
                    ' Output 5's line now starts at input 3 too and takes the same highlight.
                    Assert.Equal(lineas(2).StartPoint, lineas(4).StartPoint)
                    Assert.Equal(Color.Chocolate, lineas(4).BorderColor)
                End Sub)
    End Sub

    <Fact>
    Public Sub ARouteSetElsewhereShowsAfterTheRefreshAndLightsWithItsInput()
        RunMain(Sub(form)
                    Ui.FreshUnit()
                    Connect(form)
                    Dim lineas As ArrayList = Ui.Field(form, "lineas")
                    ' Sets input 7 to output 1 through another driver; once the window refreshes,
                    ' output 1's line (index 0) starts where output 7's (index 6) does.
                    Ui.Connect().foSetMatrix(7, 1, False)
                    Assert.True(Ui.Pump(Function() lineas(6).Visible AndAlso lineas(0).StartPoint = lineas(6).StartPoint))
                    form.rbInput7.Checked = True
                    ' Input 7 now checks both outputs it feeds and not output 2.
                    Assert.True(form.chkOutput1.Checked AndAlso form.chkOutput7.Checked AndAlso Not form.chkOutput2.Checked)
                End Sub)
    End Sub

    <Fact>
    Public Sub StatusLabelsAndLocalErrorsFollowTheUnit()
        RunMain(Sub(form)
                    Ui.FreshUnit()
                    Connect(form)
                    Dim other As NEO240EN = Ui.Connect()
                    form.tabInfoPanel.SelectedTab = form.tabPageErrors
                    ' Test mode raises local error 0; the window must list its text and turn FLT
                    ' orange while EMG stays silver.
                    other.foSetAudioTestMode(True, 1, 1)
                    Try
                        Assert.True(Ui.Pump(Function() form.listBoxErrors.Items.Contains(other.GetLocalErrorText(0))))
                        Assert.True(Ui.Pump(Function() form.LabelStatusFLT.ForeColor = Color.Orange))
                        Assert.Equal(Color.Silver, form.LabelStatusEMG.ForeColor)
                    Finally
                        ' Switched off in Finally so a failed check does not leave the unit in
                        ' test mode.
                        other.foSetAudioTestMode(False, 1, 1)
                    End Try
                    Assert.True(Ui.Pump(Function() form.listBoxErrors.Items.Count = 0 AndAlso form.LabelStatusFLT.ForeColor = Color.Silver))
                End Sub)
    End Sub

    <Fact>
    Public Sub AnExtensionSwitchesTheLayoutShowsItsMasterAndUnlinks()
        RunMain(Sub(form)
                    Dim master As NEO240EN = Ui.FreshUnit()
                    ' The window connects to the extension, and the master is then told to
                    ' discover it, which links the two.
                    Connect(form, Ui.EXTENSION_IP)
                    master.foSetLaunchFlexnetDiscover(Ui.EXTENSION_IP, Ui.EXTENSION_IP)
                    Assert.True(Ui.Pump(Function() form.LabelExtensionInfo.Text = "NEO Extension (linked to master " & Ui.UNIT_IP & ")"))
                    Assert.Equal("Connected", form.LabelExtensionConnection.Text)
                    ' On an extension, input 1 becomes PRIO INPUT; output 9, input 2 and EMG are
                    ' hidden while output 8 and the unlink label show.
                    Assert.Equal("PRIO INPUT", form.rbInput1.Text)
                    Assert.False(form.chkOutput9.Visible OrElse form.rbInput2.Visible OrElse form.LabelStatusEMG.Visible)
                    Assert.True(form.chkOutput8.Visible AndAlso form.LabelExtensionUnlink.Visible)
                    ' The unlink label acts on a left mouse-up, so its handler is called with one.
                    Ui.Invoke(form, "LabelExtensionUnlink_MouseUp", form.LabelExtensionUnlink, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    Assert.True(Ui.Pump(Function() form.LabelExtensionInfo.Text = "NEO Extension (no master link)"))
                    Assert.DoesNotContain(master.NeoConfig.flexnetSlaves, Function(s) s.IP(3) = 2)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheAudioTestModeGroupShowsOnAnExtensionAndDrivesIt()
        RunMain(Sub(form)
                    Connect(form)
                    ' The pause makes the hidden group mean hidden on a main unit, not simply not
                    ' updated yet.
                    Ui.Wait(0.3)
                    Assert.False(form.GroupAudioTestMode.Visible)
                    ' Clicking the button while connected disconnects before the extension is
                    ' connected.
                    form.btnConectar.PerformClick()
                    Connect(form, Ui.EXTENSION_IP)
                    Assert.True(Ui.Pump(Function() form.GroupAudioTestMode.Visible))
                    Dim extension As NEO240EN = Ui.Connect(Ui.EXTENSION_IP)
                    ' Each radio button sets Test_Mode on the extension, read back through a
                    ' separate driver.
                    form.rbAudioTestModeON.Checked = True
                    Assert.True(Ui.Pump(Function() extension.NeoConfig.systemStatus.Test_Mode))
                    form.rbAudioTestModeOFF.Checked = True
                    Assert.True(Ui.Pump(Function() Not extension.NeoConfig.systemStatus.Test_Mode))
                End Sub)
    End Sub

    <Fact>
    Public Sub TheLogsTabReadsSavesOrShowsADroppedLogAndClearLogOpensTheClearWindow()
        RunMain(Sub(form)
                    Connect(form)
                    Dim other As NEO240EN = Ui.Connect()
                    ' Switching test mode on and off leaves a fault and its clearing in the FLT
                    ' log.
                    other.foSetAudioTestMode(True, 1, 1)
                    other.foSetAudioTestMode(False, 1, 1)
                    ' Answer clicks FLT in the viewer that Read Log opens; SelectedIndex 1 is the
                    ' logs tab.
                    Answer = Sub(viewer) DirectCast(viewer, formLogViewer).btnFLT.PerformClick()
                    form.tabInfoPanel.SelectedIndex = 1
                    form.btnReadErrorLog.PerformClick()
                    Assert.Matches("^#\d{3} -> .+ -> Fault cleared$", form.textLogs.Lines.Where(Function(l) l <> "").Last)
                    Dim saved As String = Path.Combine(Path.GetTempPath, "mainform_saved_log.txt")
                    File.Delete(saved)
                    ' The save dialog is answered by typing the path into its file name box and
                    ' pressing Save.
                    Answer = Sub(dialog)
                                 Dim save As Object = Ui.Field(dialog, "owner")
                                 CType(Ui.Field(save, "fileNameComboBox"), ComboBox).Text = saved
                                 CType(Ui.Field(save, "openSaveButton"), Button).PerformClick()
                             End Sub
                    form.btnSaveErrorLog.PerformClick()
                    Assert.Equal(form.textLogs.Text, File.ReadAllText(saved))
                    Dim plain As String = Download("user.log", "USER_TEST.LOG")
                    form.tabInfoPanel.SelectedIndex = 0
                    ' A plain text log dropped on textMensajes with tab 0 open must switch to tab
                    ' 1 and number each line, the first becoming "#001 -> " plus the file's first
                    ' line.
                    Ui.Invoke(form, "textLogs_DragDrop", form.textMensajes, New DragEventArgs(New DataObject(DataFormats.FileDrop, {plain}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                    Assert.Equal(1, form.tabInfoPanel.SelectedIndex)
                    Assert.Equal("#001 -> " & File.ReadAllLines(plain)(0), form.textLogs.Lines(0))
                    ' With Answer unset, the clear window is closed at once and only its name is
                    ' recorded.
                    form.btnClearErrorLog.PerformClick()
                    Assert.Contains("formLogViewer", Dialogs)
                End Sub)
    End Sub

    <Fact>
    Public Sub ABinLogDroppedBeforeAnyConnectIsDecoded()
        RunMain(Sub(form)
                    ' No connection is made: the fault is produced and the .bin log downloaded
                    ' through a separate driver, then dropped on textLogs.
                    Dim other As NEO240EN = Ui.Connect()
                    other.foSetAudioTestMode(True, 1, 1)
                    other.foSetAudioTestMode(False, 1, 1)
                    Dim bin As String = Download("logFLT.bin", "mainform_nounit.bin")
                    Ui.Invoke(form, "textLogs_DragDrop", form.textLogs, New DragEventArgs(New DataObject(DataFormats.FileDrop, {bin}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                    Assert.Matches("^#\d{3} -> .+ -> Fault cleared$", form.textLogs.Lines.Where(Function(l) l <> "").Last)
                End Sub)
    End Sub

    <Fact>
    Public Sub ResetNeoReconnectsAndShowsTheReset()
        RunMain(Sub(form)
                    Connect(form)
                    form.NEOToolStripMenuItem.PerformClick()
                    ' Right after the reset the label reads Working; 15 is passed to Ui.Pump for
                    ' the wait through the restart and the reconnect.
                    Assert.Equal("Working", form.labelConnected.Text)
                    Assert.True(Ui.Pump(Function() form.textMensajes.Text.Contains("Reconnecting") AndAlso form.labelConnected.Text = "Ready", 15))
                    Assert.Contains("Reset Command Sent", form.textMensajes.Text)
                    ' The unit's report of the reset must show alongside the window's own message.
                    Assert.Contains("Device reset occured", form.textMensajes.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub FrontalCalibrationAndEmgDebugReachTheUnitAndDiscoverOpens()
        RunMain(Sub(form)
                    Connect(form)
                    form.FrontalToolStripMenuItem.PerformClick()
                    form.ScreenCalibrationToolStripMenuItem.PerformClick()
                    ' The EMG items only flip the window's EnableEMGCommands field, read back
                    ' here.
                    form.EnableToolStripMenuItem.PerformClick()
                    Assert.True(CBool(Ui.Field(form, "EnableEMGCommands")))
                    form.DisableToolStripMenuItem.PerformClick()
                    Assert.False(CBool(Ui.Field(form, "EnableEMGCommands")))
                    Assert.Contains("Reset Command Sent To Frontal", form.textMensajes.Text)
                    ' The front panel reset and the calibration are checked in the unit's user
                    ' log.
                    Dim log As String = File.ReadAllText(Download("user.log", "user_test.log"))
                    Assert.Contains("Front panel reset", log)
                    Assert.Contains("Screen calibration ordered", log)
                    ' The discover tool opens modally, so the watcher closes it and names it in
                    ' Dialogs.
                    form.MELDARELDiscoverToolToolStripMenuItem.PerformClick()
                    Assert.Contains("formMELDARELDiscover", Dialogs)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheDiscoverToolListsTheUnitsAnsweringInTheRange()
        Ui.Run(Sub()
                   Dim disc As New formMELDARELDiscover
                   disc.Show()
                   disc.textFrom.Text = "127.0.0.1"
                   ' This range reaches into 127.0.1.x and is refused with an Invalid range
                   ' status.
                   disc.textTo.Text = "127.0.1.1"
                   disc.btnDiscover.PerformClick()
                   Assert.StartsWith("Invalid range", disc.labelStatus.Text)
                   disc.textTo.Text = "127.0.0.9"
                   disc.btnDiscover.PerformClick()
                   Assert.True(Ui.Pump(Function() disc.labelStatus.Text = "4 unit(s) found"))
                   Assert.Contains(disc.listDevices.Items.Cast(Of String), Function(s) s.StartsWith("127.0.0.2 ") AndAlso s.Contains("NEO8120E") AndAlso s.EndsWith("extension"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AFirmwareDroppedIsSentOrAbortedAndTheResultShows()
        RunMain(Sub(form)
                    Connect(form)
                    ' GetTempFileName creates an empty file; three bytes give the upload content.
                    Dim fw As String = Path.GetTempFileName()
                    File.WriteAllBytes(fw, {1, 2, 3})
                    ' The handler is called directly with the same file each time, so the file's
                    ' content at each drop decides the result.
                    Dim drop = Sub() Ui.Invoke(form, "btnSendFirmware_DragDrop", form.btnFirmware, New DragEventArgs(New DataObject(DataFormats.FileDrop, {fw}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                    drop()
                    ' While uploading, the progress bar shows and the button becomes Abort;
                    ' clicking it aborts and restores the caption.
                    Assert.True(form.ProgressBar1.Visible)
                    Assert.Equal("Abort", form.btnFirmware.Text)
                    form.btnFirmware.PerformClick()
                    Assert.True(Ui.Pump(Function() Dialogs.Contains("File transfer aborted")))
                    Assert.Equal("File / Firmware", form.btnFirmware.Text)
                    drop()
                    ' A complete upload ends with the File sent succesfully box and a hidden
                    ' progress bar.
                    Assert.True(Ui.Pump(Function() Dialogs.Any(Function(d) d.StartsWith("File sent succesfully")) AndAlso Not form.ProgressBar1.Visible))
                    ' A plain ETX SD write through the window's driver ends with a success box
                    ' instead.
                    CType(Ui.Field(form, "_neo"), NEO240EN).foUdpFileWriteToETXSD(fw)
                    Assert.True(Ui.Pump(Function() Dialogs.Contains("File transfer success")))
                    ' Emptied, the same file makes the upload end with a transfer error.
                    File.WriteAllBytes(fw, {})
                    drop()
                    Assert.True(Ui.Pump(Function() Dialogs.Contains("File transfer error")))
                    File.Delete(fw)
                    ' An event raised while the box of an earlier one is open is shown after it.
                    Answer = Sub(box)
                                 Ui.Invoke(form, "FileTransferDenied")
                                 box.Close()
                             End Sub
                    ' Raising the result with True gives the Firmware update received OK box,
                    ' which Answer receives.
                    Ui.Invoke(form, "FirmwareUpdateResult", True)
                    Assert.True(Ui.Pump(Function() Dialogs.Contains("File transfer denied")))
                    Assert.Contains("Firmware update received OK", Dialogs)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheKeyOpensDebugToolsWhoseButtonsOpenTheirWindowsAndSendTheirCommands()
        RunMain(Sub(form)
                    Ui.FreshUnit()
                    Connect(form)
                    ' Keys values for capital letters equal their character codes, so each letter
                    ' maps to its key; Enter ends the sequence sent to the KeyDown handler of
                    ' textMensajes.
                    For Each k In "MELDAREL".Select(Function(c) CType(AscW(c), Keys)).Append(Keys.Enter)
                        Ui.Invoke(form, "textMensajes_KeyDown", form.textMensajes, New KeyEventArgs(k))
                    Next
                    Assert.Equal("Debug Tools", form.tabInfoPanel.SelectedTab.Text)
                    Assert.True(form.panelHiddenFeatures.Visible)
                    Dim other As NEO240EN = Ui.Connect()
                    form.numTestValue1.Value = 3
                    ' ButtonDebug1 sends numTestValue1, so the log must show Debug test 3.
                    form.ButtonDebug1.PerformClick()
                    Assert.Contains("Debug test 3", File.ReadAllText(Download("user.log", "user_debug.log")))
                    ' ButtonDebug3 sets every zone's gain to -10 and the first output's gain to
                    ' -11 on the unit.
                    form.ButtonDebug3.PerformClick()
                    Assert.All(other.NeoConfig.zm.zones, Sub(z) Assert.Equal(-10, CInt(z.gain)))
                    Assert.Equal(-11, CInt(other.NeoConfig.zm.outputs(0).gain))
                    ' A factory reset undoes those gains before the windows open.
                    other.foSetFactoryReset(False)
                    For Each b In {form.btnCobranetInfo, form.btnAdauTest, form.btnPrioConfig, form.btnSimeTest, form.btnTrace}
                        b.PerformClick()
                    Next
                    ' Three of the five buttons open modal windows, recorded in click order; the
                    ' other two stay open modelessly.
                    Assert.Equal({"formCobranetInfo", "formAdauTest", "formPrioInConfig"}, Dialogs.Where(Function(d) d.StartsWith("form")))
                    Assert.True(Application.OpenForms.OfType(Of formSimeEmulation).Any AndAlso Application.OpenForms.OfType(Of formNeoTrace).Any)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheButtonsOpenTheirWindowsOnlyWhenConnectedAndClosingClosesThem()
        RunMain(Sub(form)
                    Dim buttons = {form.btnInConf1, form.btnOutConf1, form.btnOutConf9, form.btnOutConf10, form.btnConfigCobranet1, form.btnSupervision,
                                   form.btnGPIOConfig, form.btnSystem, form.btnAcsi, form.btnPresets, form.btnAudioMsg, form.btnETXComm,
                                   form.btnSerialPorts, form.btnFirmware, form.btnEvents, form.btnOpenVumeters, form.btnMeasurements,
                                   form.btnZoneManager, form.btnFlexnet}
                    ' Unconnected, none of these buttons may open anything, so after the pause
                    ' Dialogs is empty and MainForm is the only form.
                    For Each b In buttons
                        b.PerformClick()
                    Next
                    Ui.Wait(0.3)
                    Assert.Empty(Dialogs)
                    Assert.Single(Application.OpenForms.Cast(Of Form))
                    Connect(form)
                    ' Connected, fourteen of the buttons open modal windows, named in click order,
                    ' and five open modeless children.
                    For Each b In buttons
                        b.PerformClick()
                    Next
                    Assert.Equal({"formInputConfig", "formOutputConfig", "formRecordConfig", "formMonitorConfig", "formCobranetConfig",
                                  "formSupervisionConfig", "formGPIO", "formSystem", "formAcsiDevices", "formPresets", "formAudioMessages",
                                  "formETXCommTool", "formSerialPorts", "formFirmwareUpdate"}, Dialogs.Where(Function(d) d.StartsWith("form")))
                    Dim children = Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList
                    Assert.Equal({"formEvents", "formVumeters", "formMeasurements", "formZoneManager", "formFlexnetMaster"}, children.Select(Function(f) f.GetType.Name))
                    ' The driver is taken before closing; closing MainForm must dispose every
                    ' child and disconnect the driver.
                    Dim neo As NEO240EN = Ui.Field(form, "_neo")
                    form.Close()
                    Assert.True(children.All(Function(f) f.IsDisposed))
                    Assert.False(neo.Connected)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheStartOpensMainForm()
        Ui.Run(Sub()
                   Dim opened As MainForm = Nothing
                   Dim watcher As New Timer With {.Interval = 50}
                   AddHandler watcher.Tick, Sub()
                                                opened = Application.OpenForms.OfType(Of MainForm).FirstOrDefault
                                                If opened IsNot Nothing AndAlso opened.Visible Then opened.Close()
                                            End Sub
                   watcher.Start()
                   Try
                       ' The application's own start runs with no arguments; the watcher closes
                       ' MainForm once it is visible, which lets app.Run return for the title
                       ' check.
                       Dim app As New NEOAPP.My.MyApplication
                       app.Run(New String() {})
                   Finally
                       watcher.Dispose()
                   End Try
                   Assert.NotNull(opened)
                   Assert.Equal("NEOAPP", opened.Text)
               End Sub)
    End Sub

End Class
