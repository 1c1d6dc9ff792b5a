Imports System.IO
Imports MELDAREL.Device
Imports NEOAPP

''' <summary>
''' The tool windows: audio messages, CobraNet, ETX switch, file transfer, logs, debug trace,
''' Sime emulation and ADAU test, each opened as the main windows open it.
''' </summary>
Public Class ToolsTests

    ''' <summary>A WAV file of that many seconds (8 kHz, 8 bit, mono).</summary>
    Private Shared Function WavFile(seconds As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath, "tools_test.wav")
        Using w As New BinaryWriter(IO.File.Create(file))
            ' The RIFF size counts everything after this field: the remaining 36 header bytes plus
            ' the data bytes.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + 8000 * seconds)
            ' The fmt chunk is 16 bytes long, format tag 1 is PCM, and the channel count is 1.
            w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            ' Sample rate and byte rate are both 8000 because each sample is one byte, so the
            ' block align is 1 and there are 8 bits per sample.
            w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(8000 * seconds)
            ' New Byte(n - 1) gives n bytes, so the payload exactly matches the size written in
            ' the data header.
            w.Write(New Byte(8000 * seconds - 1) {})
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Builds drag-drop arguments that carry one path in the FileDrop format, with Copy as both the
    ''' allowed and the current effect. The tests pass these arguments straight to a form's DragDrop
    ''' handler, because a real mouse drag cannot be driven from a test.
    ''' </summary>
    Private Shared Function Drop(file As String) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
    End Function

    ''' <summary>
    ''' Finds a row by the text in its first cell. It returns Nothing when no row matches, which the
    ''' Pump waits below use to wait for a row to appear or disappear.
    ''' </summary>
    Private Shared Function Row(grid As DataGridView, id As String) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = id)
    End Function

    ''' <summary>
    ''' Clears the selection first so the target is the only selected row, because the menu actions
    ''' act on the selection. It throws if the id is absent, so callers wait for the row before
    ''' selecting it.
    ''' </summary>
    Private Shared Function SelectRow(grid As DataGridView, id As String) As DataGridViewRow
        grid.ClearSelection()
        Row(grid, id).Selected = True
        Return Row(grid, id)
    End Function

#Region " Audio messages "

    ''' <summary>Sends the file through the window; the new message shows in the grid.</summary>
    Private Shared Function SendMessage(form As formAudioMessages) As DataGridViewRow
        ' The file is 2 seconds long, so the grid's duration column should read 0:02, as the next
        ' test asserts.
        form.textFilePath.Text = WavFile(2)
        form.txtName.Text = "Welcome"
        form.btnSendFile.PerformClick()
        ' The Abort button showing proves the transfer started before the test waits for the
        ' result.
        Assert.True(Ui.Pump(Function() form.btnAbort.Visible))
        ' The sent message is expected under id 01. The row appears only after the transfer
        ' completes, so the test pumps messages until it does.
        Assert.True(Ui.Pump(Function() Row(form.dgMessages, "01") IsNot Nothing))
        Return Row(form.dgMessages, "01")
    End Function

    <Fact>
    Public Sub AudioMessageSentFromAFileShowsInTheGrid()
        Ui.Run(Sub()
                   Dim form As New formAudioMessages(Ui.FreshUnit(), Point.Empty)
                   form.Show()
                   Dim r As DataGridViewRow = SendMessage(form)
                   ' Column 2 holds the name typed into txtName, and column 4 holds the duration
                   ' derived from the WAV length.
                   Assert.Equal("Welcome", r.Cells(2).Value)
                   Assert.Equal("0:02", r.Cells(4).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub AudioMessagePlaysStopsAndIsRemoved()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As New formAudioMessages(neo, Point.Empty)
                   form.Show()
                   SendMessage(form)
                   ' Play, Stop and Clear all act on the selected row, so the row is selected
                   ' again before the Clear command.
                   SelectRow(form.dgMessages, "01")
                   form.menuItemPlayFile.PerformClick()
                   ' Playing and stopping are checked on the unit's system status flag, not on the
                   ' window, so the command must reach the unit synchronously.
                   Assert.True(neo.NeoConfig.systemStatus.Record_Playing)
                   form.menuItemStop.PerformClick()
                   Assert.False(neo.NeoConfig.systemStatus.Record_Playing)
                   SelectRow(form.dgMessages, "01")
                   form.menuItemClearFile.PerformClick()
                   Assert.True(Ui.Pump(Function() Row(form.dgMessages, "01") Is Nothing))
                   ' After the removal, the grid is expected to hold exactly two rows.
                   Assert.Equal(2, form.dgMessages.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub AudioMessageNameEditedInTheGridReachesTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As New formAudioMessages(neo, Point.Empty)
                   form.Show()
                   ' Row AL exists before anything is sent, so the test waits only for the
                   ' window's initial load.
                   Assert.True(Ui.Pump(Function() Row(form.dgMessages, "AL") IsNot Nothing))
                   ' Editing the name cell directly must push the new name into the unit's audio
                   ' record with the same id, with no extra button press.
                   SelectRow(form.dgMessages, "AL").Cells(2).Value = "Evacuate"
                   Assert.Equal("Evacuate", neo.NeoConfig.audioRecords.First(Function(a) a.id = "AL").name)
               End Sub)
    End Sub

#End Region

#Region " CobraNet "

    Private Shared Function OpenCobranet(neo As NEO240EN) As formCobranetConfig
        Dim form As New formCobranetConfig(neo, Point.Empty)
        form.Show()
        ' Automatico is a private field read through Ui.Field. The test waits until it turns true
        ' before touching any control, so that later combo changes count as user edits.
        Assert.True(Ui.Pump(Function() CBool(Ui.Field(form, "Automatico"))))
        Return form
    End Function

    <Fact>
    Public Sub CobranetOutputSlotSubmapAndBundleReachTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As formCobranetConfig = OpenCobranet(neo)
                   ' Index 2 of the second output's slot list is Out Slot 2, which is index 1 in
                   ' the zero-based outSlot array.
                   form.numSlotOut2.SelectedIndex = 2      ' Out Slot 2
                   form.comboSubMapOut2.SelectedIndex = 4  ' SubMap 4
                   form.slotOut2_bundle.Value = 300
                   ' SubMap 4 on the second output control stores the value 2 in element 3 of that
                   ' slot's submap, so the slot number is zero-based and the stored value names
                   ' the control.
                   Assert.Equal(2, neo.NeoConfig.cm2.outSlot(1).submap(3))
                   Assert.Equal(300, neo.NeoConfig.cm2.outSlot(1).bundle_addr)
                   ' The submap combo stays enabled once a slot is chosen.
                   Assert.True(form.comboSubMapOut2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CobranetInputMovedToAnotherSubmapLeavesTheOldOne()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As formCobranetConfig = OpenCobranet(neo)
                   ' Index 6 of the third input's slot list is In Slot 2, so the change lands in
                   ' inSlot(1).
                   form.numSlotIn3.SelectedIndex = 6      ' In Slot 2
                   form.comboSubMapIn3.SelectedIndex = 5  ' SubMap 5
                   ' SubMap 5 is element 4, and it holds 3 because the third input control made
                   ' the choice.
                   Assert.Equal(3, neo.NeoConfig.cm2.inSlot(1).submap(4))
                   form.comboSubMapIn3.SelectedIndex = 2
                   ' After moving to SubMap 2, element 1 holds 3 and element 4 is back to 0, so
                   ' one control never occupies two submaps of a slot.
                   Assert.Equal(New Byte() {0, 3, 0, 0, 0, 0, 0, 0}, neo.NeoConfig.cm2.inSlot(1).submap)
               End Sub)
    End Sub

    ' The Test Tools group shows only on a master whose ETX firmware is older than 122.
    <Fact>
    Public Sub CobranetTestThenFactoryConfiguration()
        Ui.Run(Sub()
                   ' A default unit opens without the Test Tools group. Only the unit at
                   ' Ui.OLD_FIRMWARE_IP shows it.
                   Assert.False(OpenCobranet(Ui.FreshUnit()).GroupBoxTools.Visible)
                   Dim neo As NEO240EN = Ui.FreshUnit(Ui.OLD_FIRMWARE_IP)
                   Dim form As formCobranetConfig = OpenCobranet(neo)
                   Assert.True(form.GroupBoxTools.Visible)
                   form.btnTESTconfig.PerformClick()
                   ' The test configuration fills slot 0 of both directions with submap values 1
                   ' through 8, and sets the bundle addresses 201 for the input and 200 for the
                   ' output.
                   Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6, 7, 8}, neo.NeoConfig.cm2.inSlot(0).submap)
                   Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6, 7, 8}, neo.NeoConfig.cm2.outSlot(0).submap)
                   Assert.Equal({201US, 200US}, {neo.NeoConfig.cm2.inSlot(0).bundle_addr, neo.NeoConfig.cm2.outSlot(0).bundle_addr})
                   form.btnFACTORYconfig.PerformClick()
                   ' The factory configuration zeroes the same submaps and bundles, and the first
                   ' input control then shows None.
                   Assert.Equal(New Byte(7) {}, neo.NeoConfig.cm2.inSlot(0).submap)
                   Assert.Equal(New Byte(7) {}, neo.NeoConfig.cm2.outSlot(0).submap)
                   Assert.Equal({0US, 0US}, {neo.NeoConfig.cm2.inSlot(0).bundle_addr, neo.NeoConfig.cm2.outSlot(0).bundle_addr})
                   Assert.Equal("None", form.numSlotIn1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CobranetRouteAllThenClearRouting()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit(Ui.OLD_FIRMWARE_IP)
                   Dim form As formCobranetConfig = OpenCobranet(neo)
                   form.btnRouteAllCobranets.PerformClick()
                   ' Route All must fill the first eight entries of the ADAU output matrix with 9
                   ' through 16. Clear Routing must set those eight entries back to zero.
                   Assert.Equal(New Byte() {9, 10, 11, 12, 13, 14, 15, 16}, neo.NeoConfig.adau.matrix.salida.Take(8).ToArray)
                   form.btnClearCobranetRouting.PerformClick()
                   Assert.Equal(New Byte(7) {}, neo.NeoConfig.adau.matrix.salida.Take(8).ToArray)
               End Sub)
    End Sub

    <Fact>
    Public Sub CobranetInfoShowsTheUnitSlots()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   ' The slots are set on the unit before the info window opens, so the window
                   ' must show what it reads and not what an editor typed.
                   neo.foSetCobranetSubmap(1, 2, 5, 3, False)
                   neo.foSetCobranetBundle(2, 4, 1234, False)
                   Dim form As New formCobranetInfo(neo, Point.Empty)
                   form.Show()
                   Dim inTables() As myCobranetTable = Ui.Field(form, "inTables")
                   Dim outTables() As myCobranetTable = Ui.Field(form, "outTables")
                   ' The tables are private fields read through Ui.Field. The test waits for the
                   ' bundle of outTables(3) because the values arrive after the window opens.
                   Assert.True(Ui.Pump(Function() outTables(3).bundle.Value = 1234))
                   Assert.Equal("CN_IN 3", inTables(1).submap(4).Text)
                   Assert.Equal("<none>", inTables(1).submap(3).Text)
               End Sub)
    End Sub

#End Region

#Region " ETX switch "

    <Fact>
    Public Sub EtxPortPanelChangesAreApplied()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As New formETXCommTool(neo, Point.Empty)
                   Dim failure As Exception = Nothing
                   Dim ticks As Integer = 0
                   ' The main window opens this tool with ShowDialog, which blocks until the
                   ' dialog closes. So the checks run from a 100 ms forms timer whose Tick fires
                   ' on the UI thread while the dialog is up.
                   Dim checks As New Timer With {.Interval = 100}
                   ' Opened as the main window opens it, as a dialog: the checks run while it is up.
                   AddHandler checks.Tick, Sub()
                                               ticks += 1
                                               ' The check waits until the window clears
                                               ' need2UpdatePanel, or for at most 100 ticks, about
                                               ' 10 seconds, before asserting anything.
                                               If CBool(Ui.Field(form, "need2UpdatePanel")) AndAlso ticks < 100 Then Return
                                               ' The timer stops before the assertions so a slow or
                                               ' failing check cannot be entered a second time.
                                               checks.Stop()
                                               Try
                                                   Dim ports() As formEtxCommSinglePort = Ui.Field(form, "port_forms")
                                                   Assert.Equal("Port B", ports(0).GroupBoxTop.Text)
                                                   ' The port panels must be filled and selectable, and
                                                   ' the Changes group stays disabled until an edit is
                                                   ' made.
                                                   Assert.True(ports(0).checkFilter.CanSelect)
                                                   Assert.False(form.groupChanges.Enabled)
                                                   ports(0).checkFilter.Checked = True
                                                   ' Ticking one filter box is enough to enable both
                                                   ' the Changes group and Apply.
                                                   Assert.True(form.groupChanges.Enabled AndAlso form.btnApply.Enabled)
                                                   ports(3).checkEnabled.Checked = False
                                                   ' Apply must send the filter change on port 0 and
                                                   ' the disabled port 3 to the unit in one step.
                                                   form.btnApply.PerformClick()
                                                   Assert.True(neo.NeoConfig.etx_comm.ports(0).filter_enable)
                                                   Assert.False(neo.NeoConfig.etx_comm.ports(3).enabled)
                                               Catch ex As Exception
                                                   ' An exception thrown inside Tick would escape into
                                                   ' the dialog's message loop, so it is stored here
                                                   ' and rethrown once ShowDialog returns.
                                                   failure = ex
                                               End Try
                                               ' Closing the form ends ShowDialog in every outcome,
                                               ' which lets the test finish even when a check
                                               ' fails.
                                               form.Close()
                                           End Sub
                   checks.Start()
                   form.ShowDialog()
                   If failure IsNot Nothing Then Throw failure
               End Sub)
    End Sub

    <Fact>
    Public Sub EtxRegisterWrittenInTheTableIsReadBack()
        Ui.Run(Sub()
                   Dim form As New formETXCommTool(Ui.FreshUnit(), Point.Empty)
                   form.Show()
                   ' The register table has 128 rows before any read. The descriptions carry their
                   ' padding spaces.
                   Assert.Equal(128, form.dgRegistersTable.RowCount)
                   Assert.Equal(" Chip ID0 ", form.dgRegistersTable.Rows(0).Cells(form.colDesc.Index).Value)
                   ' Selecting the second tab starts the register reads, so the value of row 5
                   ' becomes 0x00 only after pumping.
                   form.TabControl1.SelectedIndex = 1
                   Dim value = Function() form.dgRegistersTable.Rows(5).Cells(form.colValue.Index).Value
                   Assert.True(Ui.Pump(Function() value() = "0x00"))
                   ' A lowercase hex entry is normalised to uppercase in the cell, and the value
                   ' read back from the unit then matches it.
                   form.dgRegistersTable.Rows(5).Cells(form.colNewVal.Index).Value = "0x1f"
                   Assert.Equal("0x1F", form.dgRegistersTable.Rows(5).Cells(form.colNewVal.Index).Value)
                   Assert.True(Ui.Pump(Function() value() = "0x1F"))
                   ' Nine digits are refused, not wrapped round into a byte.
                   form.dgRegistersTable.Rows(5).Cells(form.colNewVal.Index).Value = "100000005"
                   Assert.Equal("<invalid value>", form.dgRegistersTable.Rows(5).Cells(form.colNewVal.Index).Value)
               End Sub)
    End Sub

#End Region

#Region " Firmware and files "

    <Fact>
    Public Sub FirmwareDroppedIsSentWithProgressAndThenOnTheUnit()
        Ui.Run(Sub()
                   ' The firmware tests use Ui.Connect instead of Ui.FreshUnit.
                   Dim form As New formFirmwareUpdate(Ui.Connect(), Point.Empty)
                   form.Show()
                   Dim file As String = Path.Combine(Path.GetTempPath, "neo_fw_ok.bin")
                   ' The image is 1000 zero bytes. Its contents do not matter, only that a
                   ' transfer takes place.
                   IO.File.WriteAllBytes(file, New Byte(999) {})
                   ' The DragDrop handler is private, so Ui.Invoke calls it by name with the
                   ' synthetic drop.
                   Ui.Invoke(form, "btnSendFirmware_DragDrop", form.btnSendFirmware, Drop(file))
                   ' The status panel with a progress value above zero proves that the transfer
                   ' runs and reports its progress while it is in flight.
                   Assert.True(Ui.Pump(Function() form.panelTransferStatus.Visible AndAlso form.ProgressBar1.Value > 0))
                   Assert.Equal("neo_fw_ok.bin", form.LabelFileName.Text)
                   Assert.StartsWith("TX Elapsed Time: 00:0", form.LabelTime.Text)
                   Assert.True(Ui.Pump(Function() Not form.panelTransferStatus.Visible))
                   ' After the panel hides, the same path is given to the update-without-send
                   ' command. An empty labelInfo is the success case, while the aborted test below
                   ' gets the error text.
                   form.textFirmName.Text = file
                   form.btnFwUpdateDontSend.PerformClick()
                   Assert.Equal("", form.labelInfo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FirmwareTransferAbortedNeverReachesTheUnit()
        Ui.Run(Sub()
                   Dim form As New formFirmwareUpdate(Ui.Connect(), Point.Empty)
                   form.Show()
                   Dim file As String = Path.Combine(Path.GetTempPath, "neo_fw_aborted.bin")
                   IO.File.WriteAllBytes(file, New Byte(999) {})
                   Ui.Invoke(form, "btnSendFirmware_DragDrop", form.btnSendFirmware, Drop(file))
                   Assert.True(Ui.Pump(Function() form.panelTransferStatus.Visible))
                   ' The test aborts while the panel is still visible, so the transfer is cut off
                   ' part way.
                   form.btnAbort.PerformClick()
                   Assert.True(Ui.Pump(Function() Not form.panelTransferStatus.Visible))
                   form.textFirmName.Text = file
                   form.btnFwUpdateDontSend.PerformClick()
                   ' The unit never received the whole image, so the update reports that it cannot
                   ' send the firmware.
                   Assert.Equal("ERROR: can't send firmware to NEO", form.labelInfo.Text)
               End Sub)
    End Sub

#End Region

#Region " Logs "

    ''' <summary>Reads one log through the window in read mode; the window closes when done.</summary>
    Private Shared Function ReadLog(neo As NEO240EN, button As Func(Of formLogViewer, Button)) As formLogViewer
        ' False opens the viewer in read mode. The delete-mode test below passes True.
        Dim form As New formLogViewer(neo, Point.Empty, False)
        form.Show()
        ' The log buttons are usable only once groupSystem is enabled.
        Assert.True(Ui.Pump(Function() form.groupSystem.Enabled))
        button(form).PerformClick()
        ' A read closes the window by itself. The disposed form is returned because its private
        ' fields still hold the file name and the decoded entries.
        Assert.True(Ui.Pump(Function() form.IsDisposed))
        Return form
    End Function

    Private Shared Function Texts(form As formLogViewer) As List(Of String)
        ' logEntries is a VB Collection of objects whose text member is read late-bound.
        Return CType(Ui.Field(form, "logEntries"), Collection).Cast(Of Object).Select(Function(e) CStr(e.text)).ToList
    End Function

    <Fact>
    Public Sub LogReadIsDownloadedToAFileAndDecoded()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   ' Writing a file that does not exist is used to put a known entry, the failed
                   ' transfer, into the error log.
                   neo.foUdpFileWriteToETXSD(Path.Combine(Path.GetTempPath, "no_such_file.bin"))
                   Dim form As formLogViewer = ReadLog(neo, Function(f) f.btnERR)
                   Dim file As String = Ui.Field(form, "logFileName")
                   Assert.Equal("logERR_127000000001.bin", Path.GetFileName(file))
                   Assert.True(IO.File.Exists(file))
                   Assert.Contains("File transfer failed: no_such_file.bin", Texts(form))
               End Sub)
    End Sub

    <Fact>
    Public Sub LogClearedInDeleteModeReadsBackEmpty()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   neo.foUdpFileWriteToETXSD(Path.Combine(Path.GetTempPath, "no_such_file.bin"))
                   ' In delete mode the ERR button clears the log, and the window is disposed
                   ' before PerformClick returns, so no pump is needed.
                   Dim form As New formLogViewer(neo, Point.Empty, True)
                   form.Show()
                   Assert.True(Ui.Pump(Function() form.groupSystem.Enabled))
                   form.btnERR.PerformClick()
                   Assert.True(form.IsDisposed)
                   ' A fresh read of the same log must then decode to no entries at all.
                   Assert.Empty(Texts(ReadLog(neo, Function(f) f.btnERR)))
               End Sub)
    End Sub

    <Fact>
    Public Sub LogFileDroppedWithoutConnectionIsDecoded()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   neo.foUdpFileWriteToETXSD(Path.Combine(Path.GetTempPath, "no_such_file.bin"))
                   ' The log is read once through a unit only to get a real downloaded file to
                   ' drop.
                   Dim file As String = Ui.Field(ReadLog(neo, Function(f) f.btnERR), "logFileName")
                   ' A Nothing unit stands for no connection. The dropped file must still be
                   ' decoded, after which the window closes synchronously.
                   Dim form As New formLogViewer(Nothing, Point.Empty, False)
                   form.Show()
                   Ui.Invoke(form, "btnReadFromFile_DragDrop", form.btnReadFromFile, Drop(file))
                   Assert.True(form.IsDisposed)
                   Assert.Contains("File transfer failed: no_such_file.bin", Texts(form))
               End Sub)
    End Sub

#End Region

#Region " Debug trace "

    <Fact>
    Public Sub TracePingArrivesInTheTableAndIsCleared()
        Ui.Run(Sub()
                   Dim form As New formNeoTrace(Ui.Connect(), Point.Empty)
                   form.Show()
                   Try
                       ' A device must be added before a ping produces a trace.
                       form.btnAddDevice.PerformClick()
                       form.btnPing.PerformClick()
                       Assert.True(Ui.Pump(Function() form.dgTraces.RowCount = 1))
                       ' Column 2 holds the sender address, padded and therefore trimmed here, and
                       ' column 3 holds the message text.
                       Assert.Equal("127.0.0.1", CStr(form.dgTraces.Rows(0).Cells(2).Value).Trim)
                       Assert.StartsWith("ping from NEO240EN", CStr(form.dgTraces.Rows(0).Cells(3).Value))
                       ' The table scrolls to the newest trace.
                       For i = 1 To 30 : form.btnPing.PerformClick() : Next
                       ' 31 rows in all: the first ping plus 30 more. The positive scroll offset
                       ' shows the table followed the newest rows.
                       Assert.True(Ui.Pump(Function() form.dgTraces.RowCount = 31 AndAlso form.dgTraces.VerticalScrollingOffset > 0))
                       form.btnReset.PerformClick()
                       ' Reset empties the table synchronously.
                       Assert.Equal(0, form.dgTraces.RowCount)
                   Finally
                       ' Back runs in Finally so the window is left through its own button even
                       ' when an assertion throws.
                       form.btnBack.PerformClick()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TracesArriveAfterASecondAddDevice()
        Ui.Run(Sub()
                   Dim form As New formNeoTrace(Ui.Connect(), Point.Empty)
                   form.Show()
                   Try
                       form.btnAddDevice.PerformClick()
                       form.btnAddDevice.PerformClick()
                       form.btnPing.PerformClick()
                       ' Adding the device twice must still yield exactly one row for one ping,
                       ' not a duplicate.
                       Assert.True(Ui.Pump(Function() form.dgTraces.RowCount = 1))
                   Finally
                       form.btnBack.PerformClick()
                   End Try
               End Sub)
    End Sub

#End Region

#Region " Sime emulation "

    Private Shared Function OpenSime() As formSimeEmulation
        ' The emulator is given an address, not a unit object, and opens its own connection to it.
        Dim form As New formSimeEmulation(Ui.UNIT_IP, Point.Empty)
        form.Show()
        ' The emulator shows 8 zones. The tests select zones 1 and 2, rows 0 and 1, and priority
        ' index 1, so every later route or unroute acts on both zones.
        Assert.True(Ui.Pump(Function() form.dgZones.RowCount = 8))
        form.dgZones.ClearSelection()
        form.dgZones.Rows(0).Selected = True
        form.dgZones.Rows(1).Selected = True
        form.ComboBoxPrio.SelectedIndex = 1
        Return form
    End Function

    <Fact>
    Public Sub SimeShowsTheZonesOfItsOwnConnection()
        Ui.Run(Sub()
                   Ui.FreshUnit()
                   Dim form As formSimeEmulation = OpenSime()
                   ' Row 2 is zone 3. Its name is in column 9, and its local source in column 3 is
                   ' 3 by default.
                   Assert.Equal("Zone 3", form.dgZones.Rows(2).Cells(9).Value)
                   Assert.Equal(3US, form.dgZones.Rows(2).Cells(3).Value)
                   ' Both status labels must turn green once the link is up.
                   Assert.True(Ui.Pump(Function() form.LabelLINK.ForeColor = Color.Green AndAlso form.LabelOnDate.ForeColor = Color.Green))
                   form.btnBack.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SimeSourceRoutedThenClearedShowsInGridAndEventsLog()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As formSimeEmulation = OpenSime()
                   Dim local, sime As UShort
                   form.numSimeId.Value = 500
                   ' Routing sends Sime id 500 to the selected zones. The test reads zone 2 back
                   ' from the unit and then waits for the grid to catch up.
                   form.btnRouteSimeSource.PerformClick()
                   neo.foGetZoneSource(2, local, sime)
                   Assert.Equal(500US, sime)
                   Assert.True(Ui.Pump(Function() form.dgZones.Rows(1).Cells(4).Value = 500))
                   ' The change must also be logged in the events text.
                   Assert.Contains("Configuration changed on zone 2", form.textEvents.Text)
                   ' Unroute sets the Sime source of zone 2 back to 0.
                   form.btnUnroute.PerformClick()
                   neo.foGetZoneSource(2, local, sime)
                   Assert.Equal(0US, sime)
                   Assert.True(Ui.Pump(Function() form.dgZones.Rows(1).Cells(4).Value = 0))
                   form.btnBack.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SimeVolumeTypedOrSteppedReachesTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As formSimeEmulation = OpenSime()
                   Dim volume As SByte
                   ' A typed cell value goes to the unit as a signed byte, so -20 reads back as
                   ' -20.
                   form.dgZones.Rows(0).Cells(1).Value = "-20"
                   neo.foGetZoneVolume(1, volume)
                   Assert.Equal(-20, CInt(volume))
                   ' A volume outside the signed-byte range is not sent, and a step from it is clamped.
                   form.dgZones.Rows(0).Cells(1).Value = "500"
                   form.btn1dBUp.PerformClick()
                   neo.foGetZoneVolume(1, volume)
                   ' The unit ends at 0 after the out-of-range entry and the step.
                   Assert.Equal(0, CInt(volume))
                   form.btnBack.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SimeRoutesANeoLocalSource()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As formSimeEmulation = OpenSime()
                   ' The local NEO source 5 is routed to both selected zones.
                   form.numNeoSource.Value = 5
                   form.btnRouteNeoSource.PerformClick()
                   Assert.True(Ui.Pump(Function() form.dgZones.Rows(0).Cells(3).Value = 5 AndAlso form.dgZones.Rows(1).Cells(3).Value = 5))
                   form.btnUnroute.PerformClick()
                   ' Unrouting restores zone 2's own default source, which is its zone number 2.
                   Assert.True(Ui.Pump(Function() form.dgZones.Rows(1).Cells(3).Value = 2))
                   form.btnBack.PerformClick()
               End Sub)
    End Sub

#End Region

#Region " ADAU "

    <Fact>
    Public Sub AdauBytesWithSeparatorsAreSentToTheChosenDsp()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   Dim form As New formAdauTest(neo, Point.Empty)
                   form.Show()
                   form.rbDsp2.Checked = True
                   form.numRegAddr.Value = &H10
                   ' Space, semicolon and dash act as separators, and each group is read as hex.
                   ' The group 3 is padded to 03, and the odd-length group abc splits into 0A and
                   ' BC from the left.
                   form.textValue.Text = "12 3;abc-"
                   ' Black text marks the entry as accepted.
                   Assert.Equal(Color.Black, form.textValue.ForeColor)
                   form.btnSend.PerformClick()
                   ' The write is checked in the unit's user.log, downloaded to a local copy. The
                   ' entry names DSP 2, the register 0x10 as four hex digits, and the four bytes.
                   Assert.Contains("ADAU 2 register 0010 written: 12 03 0A BC", IO.File.ReadAllText(Ui.Download("user.log", "tools_user.log")))
               End Sub)
    End Sub

#End Region

End Class
