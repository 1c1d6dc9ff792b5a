Imports System.IO
Imports MELDAREL.Device

''' <summary>
''' Checks MainFormTALDEZA through the helpers of MainWindowTests; each test starts connected and
''' Ready and restores config.txt.
''' </summary>
Public Class MainFormTALDEZATests
    Inherits MainWindowTests

    Private Shared Function Started() As NEOAPP.MainFormTALDEZA
        Return MainWindowTests.Started(Of NEOAPP.MainFormTALDEZA)()
    End Function

    <Fact>
    Public Sub ConnectShowsTheUnitSavesTheAddressAndDisconnects()
        RunMain(Sub()
                    Dim form = Started()
                    Assert.Equal("Disconnect", form.btnConectar.Text)
                    Assert.Contains("Model: NEO240EN", form.textMensajes.Text)
                    ' This window lists the serial among the unit details.
                    Assert.Contains("Serial: 24000001", form.textMensajes.Text)
                    Dim again As New NEOAPP.MainFormTALDEZA
                    again.Show()
                    ' The saved address carries over to a new window; RunMain restores config.txt
                    ' afterwards.
                    Assert.Equal(Ui.UNIT_IP, again.textIP.Text)
                    form.btnConectar.PerformClick()
                    Assert.True(Ui.Pump(Function() form.btnConectar.Text = "Connect"))
                    Assert.Equal("Disconnected", form.labelConnected.Text)
                    ' After disconnecting, the refresh timer must be stopped as well.
                    Assert.False(form.TimerRefresco.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub ZoneManagerOpensOneWindow()
        RunMain(Sub()
                    Dim form = Started()
                    form.btnZoneManager.PerformClick()
                    ' A second click must not open a second zone manager window.
                    form.btnZoneManager.PerformClick()
                    Assert.Single(Application.OpenForms.OfType(Of NEOAPP.formZoneManager))
                End Sub)
    End Sub

    <Fact>
    Public Sub ResetMenuRestartsTheUnitOrItsBoards()
        RunMain(Sub()
                    Dim form = Started()
                    form.FrontalToolStripMenuItem.PerformClick()
                    Assert.Contains("Reset Command Sent To Frontal", form.textMensajes.Text)
                    form.NEOToolStripMenuItem.PerformClick()
                    Assert.Contains("Reset Command Sent", form.textMensajes.Text)
                    ' The software reset breaks the link; the window must print Reconnecting and
                    ' return to Ready.
                    Assert.True(Ui.Pump(Function() form.textMensajes.Text.Contains("Reconnecting"), 10))
                    Assert.True(Ui.Pump(Function() form.labelConnected.Text = "Ready"))
                    form.ETXToolStripMenuItem.PerformClick()
                    Assert.Contains("Reset Command Sent To ETX", form.textMensajes.Text)
                    ' Here the front panel reset comes first, so the log must list it before the
                    ' software and ETX resets.
                    Assert.Matches("Front panel reset(.|\n)*Software reset(.|\n)*ETX reset", UserLog())
                End Sub)
    End Sub

    <Fact>
    Public Sub TransferEventsAreShownAsMessages()
        RunMain(Sub()
                    Dim form = Started()
                    ' The window's own driver raises the events, so its handlers show the boxes.
                    Dim neo As NEO240EN = Ui.Field(form, "_neo")
                    Dim firmware As String = Path.Combine(Path.GetTempPath, "taldeza_fw.bin")
                    ' Three bytes give the upload something to send.
                    File.WriteAllBytes(firmware, {1, 2, 3})
                    ' One box per call is awaited; sorted, "Info: File sent..." precedes "Info:
                    ' File transfer success" because "se" sorts before "tr".
                    Dim shown = Boxes(Sub()
                                          neo.foSetNEOFirmwareUpdate(firmware, True)
                                          neo.foUdpFileReadFromETXSD("user.log", Path.GetTempPath, firmware & ".log")
                                          neo.foUdpFileAbortTransfers()
                                          neo.foUdpFileWriteToETXSD(firmware & ".absent")
                                          neo.foSetNEOFirmwareUpdate(firmware, True)
                                      End Sub, 5)
                    ' The uploaded copy is removed from the unit's PIC SD after the boxes are
                    ' collected.
                    neo.foUdpFileDeleteFromPICSD("taldeza_fw.bin")
                    Assert.Equal({"Error: File transfer aborted", "Error: File transfer denied", "Error: File transfer error",
                                  "Info: File sent succesfully. Please, wait 30 seconds and then disconnect and connect NEO device from power supply to complete firmware update",
                                  "Info: File transfer success"}, shown)
                End Sub)
    End Sub

End Class
