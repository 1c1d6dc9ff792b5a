Imports System.IO
Imports MELDAREL.Device
Imports NEOAPP

''' <summary>
''' The zone manager (master and extension) and the Flexnet windows, driven as the main window
''' opens them, against the simulated units; what reached a unit is read back through a second
''' connection. Tests that link extensions unlink them at their end.
''' </summary>
Public Class ZonesTests

    ''' <summary>Zone manager of a factory-fresh master, with its tables drawn.</summary>
    Private Shared Function OpenZm(ByRef neo As NEO240EN) As formZoneManager
        neo = Ui.FreshUnit()
        Dim f As New formZoneManager(neo, New Point(100, 100))
        f.Show()
        Assert.True(Ui.Pump(Function() f.dgZones.RowCount = 8 AndAlso f.dgSources.RowCount = 8))
        Return f
    End Function

    ''' <summary>A click on a grid cell, as the grid raises it.</summary>
    Private Shared Sub Click(grid As DataGridView, col As Integer, row As Integer)
        Ui.Invoke(grid, "OnCellContentClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Function TempFile(name As String) As String
        ' Each call makes its own folder, named with the first 8 characters of a new Guid in "N"
        ' format (32 hex digits, no hyphens). A file left by an earlier run is never read back,
        ' and callers can keep fixed file names.
        Dim p As String = Path.Combine(Path.GetTempPath, "neoapp-zones-" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(p)
        Return Path.Combine(p, name)
    End Function

    ''' <summary>
    ''' Opens a separate connection on every call and returns that driver's zone-manager data, so
    ''' assertions see what the master holds rather than the window's copy.
    ''' </summary>
    Private Shared Function Zm() As NEO240EN.sNEO240EN_ZM
        Return Ui.Connect().NeoConfig.zm
    End Function

    ''' <summary>
    ''' Runs the body with the extension at 127.0.0.2 linked to a fresh master (its outputs are 9..16
    ''' there, output 9 in zone 1), then unlinks it.
    ''' </summary>
    Private Shared Sub WithLinkedExtension(body As Action(Of NEO240EN, NEO240EN))
        ' Both units are factory-reset first, so the link and zone composition below start from
        ' the same state in every test that uses this helper.
        Dim master As NEO240EN = Ui.FreshUnit()
        Dim ext As NEO240EN = Ui.FreshUnit(Ui.EXTENSION_IP)
        Try
            master.foSetAddFlexnetDevice(Ui.EXTENSION_IP, NEO240EN.NEO_DEVICE_MODELS.MODEL_8120e)
            ' Zone 1 is given outputs 1 and 9, so the extension has one output in a master zone;
            ' the extension window's first output row is expected to show 9.
            master.foSetZoneComposition(1US, {1US, 9US})
            body(master, ext)
        Finally
            ' Unlinking in Finally runs even when the body's assertions throw, so the next test
            ' does not find the extension still linked.
            master.foSetUnlinkAllFlexnetDevices()
        End Try
    End Sub

    Private Shared Function OpenEx(ext As NEO240EN) As formZoneManagerEx
        Dim f As New formZoneManagerEx(ext, Point.Empty)
        f.Show()
        ' Eight rows alone could be blank rows; waiting for zone number 1 in the first cell means
        ' the unit's data has also arrived.
        Assert.True(Ui.Pump(Function() f.dgZoneInfo.RowCount = 8 AndAlso f.dgZoneInfo.Rows(0).Cells(0).Value = 1))
        Return f
    End Function

    Private Shared Function OpenFlexnet(ByRef neo As NEO240EN) As formFlexnetMaster
        ' A caller may pass a driver it has already prepared, such as after a discovery or with an
        ' extension linked; only a Nothing reference gets a fresh unit.
        If neo Is Nothing Then neo = Ui.FreshUnit()
        Dim f As New formFlexnetMaster(neo, Point.Empty)
        f.Show()
        ' The expected counts come from the driver's slave list: the entry-point combo holds two
        ' items plus one per slave, and the grid holds one row per slave. With nothing linked that
        ' is 2 items and 0 rows; with one extension linked, 3 items and 1 row.
        Dim n As Integer = neo.NeoConfig.flexnetSlaves.Length
        Assert.True(Ui.Pump(Function() f.comboECIEntry.Items.Count = 2 + n AndAlso f.dgFlexDevices.RowCount = n))
        Return f
    End Function

    Private Shared Function Slaves() As NEO240EN.sNEO240EN_FLEXNET_SLAVES_INFO()
        Return Ui.Connect().NeoConfig.flexnetSlaves
    End Function

    <Fact>
    Public Sub ZoneManagerOpensWithTheUnitsTablesAndClosesOnEsc()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' The window is expected at the given point offset by (20, 40): (100, 100)
                   ' becomes (120, 140).
                   Assert.Equal(New Point(120, 140), f.Location)
                   Assert.Equal("Data Updated", f.ToolStripStatusLabel1.Text)
                   Assert.Equal("Input 1", f.dgSources.Rows(0).Cells(6).Value)
                   ' Child index 0 is the front of the z-order, so the sources grid is the view on
                   ' top when the window opens.
                   Assert.Equal(0, f.dgSources.Parent.Controls.GetChildIndex(f.dgSources))
                   Assert.Equal(8, f.dgOutputs.RowCount)
                   Assert.Equal("Zone 3", f.dgZones.Rows(2).Cells(11).Value)
                   Assert.Equal("Count = 8", f.labelCountPanelZones.Text)
                   Assert.Equal("Zones count = 8", f.labelZonesCount.Text)
                   Assert.Equal(0, f.comboBroadcastEnable.SelectedIndex)
                   Assert.True(f.checkBroadcastSrc8.Checked)
                   ' The form's protected key handler is called by reflection, as a real Esc press
                   ' would reach it. Either closing or hiding the window passes.
                   Ui.Invoke(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SourceEditsReachTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' Gain and name are typed straight into the cells of the second source (row 1).
                   ' The three clicks then toggle its mute, enhancer and equalizer columns.
                   f.dgSources.Rows(1).Cells(1).Value = "-6"
                   f.dgSources.Rows(1).Cells(6).Value = "Lobby mic"
                   Click(f.dgSources, 2, 1)
                   Click(f.dgSources, 3, 1)
                   Click(f.dgSources, 4, 1)
                   Dim s = Zm().sources(1)
                   Assert.Equal(-6, CInt(s.gain))
                   Assert.Equal("Lobby mic", s.name)
                   Assert.True(s.mute AndAlso s.enhancer AndAlso s.equalizer)
                   ' The unit already holds the change; pumping waits for the window to refresh
                   ' the grid from the unit.
                   Assert.True(Ui.Pump(Function() f.dgSources.Rows(1).Cells(2).Value = True))
               End Sub)
    End Sub

    <Fact>
    Public Sub OutputEditsReachTheUnitAsTotalGain()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' Column 4 of the outputs grid edits the gain of the output's zone: the unit's
                   ' zone 3 gain becomes -10.
                   f.dgOutputs.Rows(2).Cells(4).Value = "-10"
                   Assert.Equal(-10, CInt(Zm().zones(2).gain))
                   Assert.True(Ui.Pump(Function() f.dgOutputs.Rows(2).Cells(4).Value = -10))
                   f.dgOutputs.Rows(2).Cells(3).Value = "-5"
                   Click(f.dgOutputs, 6, 2)
                   Click(f.dgOutputs, 7, 2)
                   Click(f.dgOutputs, 8, 2)
                   f.dgOutputs.Rows(2).Cells(15).Value = "Hall"
                   Dim o = Zm().outputs(2)
                   Assert.Equal(-5, CInt(o.localGain))
                   ' The output's total gain is zone gain plus local gain: -10 + -5 = -15, which
                   ' the grid later shows in column 5.
                   Assert.Equal(-15, CInt(o.gain))
                   Assert.True(o.mute AndAlso o.loudness AndAlso o.equalizer)
                   Assert.Equal("Hall", o.name)
                   Assert.True(Ui.Pump(Function() f.dgOutputs.Rows(2).Cells(5).Value = -15))
                   ' Typing a total into column 5 sets the local gain to total minus zone gain:
                   ' -30 - (-10) = -20.
                   f.dgOutputs.Rows(2).Cells(5).Value = "-30"
                   Assert.Equal(-20, CInt(Zm().outputs(2).localGain))
               End Sub)
    End Sub

    <Fact>
    Public Sub ZoneEditsReachTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' Row 0 is zone 1. Column 2 takes its source number, column 3 its gain and
                   ' column 11 its name. The clicks on columns 4 and 5 then set mute and disarmed.
                   f.dgZones.Rows(0).Cells(2).Value = "5"
                   f.dgZones.Rows(0).Cells(3).Value = "-12"
                   f.dgZones.Rows(0).Cells(11).Value = "Foyer"
                   Click(f.dgZones, 4, 0)
                   Click(f.dgZones, 5, 0)
                   Dim z = Zm().zones(0)
                   Assert.Equal(5, CInt(z.source))
                   Assert.Equal(-12, CInt(z.gain))
                   Assert.Equal("Foyer", z.name)
                   Assert.True(z.mute AndAlso z.disarmed)
                   Assert.True(Ui.Pump(Function() f.dgZones.Rows(0).Cells(5).Value = True))
               End Sub)
    End Sub

    <Fact>
    Public Sub HiddenSourcesViewShowsTheSimeSources()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' A single routing with priority MSG to zone list {2} is expected to produce
                   ' exactly one hidden-source row. The other arguments are passed as given.
                   neo.foSetZoneRouteFromSime(False, 42US, 7US, 2, NEO240EN.ZM_SOURCE_PRIO_LEVELS.MSG, True, {2US}, False)
                   Assert.True(Ui.Pump(Function() f.dgHiddenSources.RowCount = 1))
                   f.rbHiddenSources.Checked = True
                   Assert.True(f.PanelHiddenStats.Visible)
                   Assert.Equal("Hidden sources active = 1", f.LabelHiddenSrcActive.Text)
                   Assert.Equal("MSG", f.dgHiddenSources.Rows(0).Cells(5).Value)
                   ' The routing also changes the source cell of zone 2 (row 1) in the zones grid.
                   Assert.Equal("2 (100)", f.dgZones.Rows(1).Cells(2).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub BuilderAddsZonesAndAssignsOutputs()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   f.TabControlMain.SelectedTab = f.TabPageZoneBuilder
                   ' Confirming the removal of every builder row still leaves the unit with 8
                   ' zones; the test expects removing all zones to be refused.
                   f.dgZonesBuilder.SelectAll()
                   Answer(DialogResult.OK)
                   f.btnRemoveZones.PerformClick()
                   Assert.Equal(8, Zm().zones.Length)
                   f.dgZonesBuilder.ClearSelection()
                   f.dgZonesBuilder.Rows(7).Selected = True
                   f.dgZonesBuilder.Rows(6).Selected = True
                   Answer(DialogResult.OK)
                   f.btnRemoveZones.PerformClick()
                   Assert.True(Ui.Pump(Function() f.dgZonesBuilder.RowCount = 6))
                   f.btnAddZone.PerformClick()
                   f.btnAddZone.PerformClick()
                   ' Three adds from 6 rows end at 8 rows, not 9. The test expects the builder to
                   ' stop at eight zones, and the unit to report 8 as well.
                   f.btnAddZone.PerformClick()
                   Assert.True(Ui.Pump(Function() f.dgZonesBuilder.RowCount = 8))
                   Assert.Equal(8, Zm().zones.Length)
                   f.dgZonesBuilder.ClearSelection()
                   f.dgZonesBuilder.Rows(7).Selected = True
                   Assert.True(f.GroupOutputAssignation.Enabled)
                   Assert.Equal("< no channels >", f.ListAssignedOutputs.Items(0))
                   ' Ticking output 7 and clicking it marks a pending change, which enables Undo.
                   ' Undo unticks the box without reaching the unit.
                   f.dgOutputsBuilder.Rows(6).Cells(0).Value = True
                   Click(f.dgOutputsBuilder, 0, 6)
                   Assert.True(f.btnUndoChanges.Enabled)
                   f.btnUndoChanges.PerformClick()
                   Assert.Equal(False, f.dgOutputsBuilder.Rows(6).Cells(0).Value)
                   f.dgOutputsBuilder.Rows(6).Cells(0).Value = True
                   f.dgOutputsBuilder.Rows(7).Cells(0).Value = True
                   Click(f.dgOutputsBuilder, 0, 7)
                   f.btnConfirmAssignation.PerformClick()
                   ' After confirmation, outputs 7 and 8 (indexes 6 and 7) belong to zone 8 on the
                   ' unit.
                   Assert.Equal({8US, 8US}, Zm().outputs.Skip(6).Select(Function(o) o.zone).ToArray)
                   Assert.True(Ui.Pump(Function() "OutCh 8".Equals(f.ListAssignedOutputs.Items(1))))
               End Sub)
    End Sub

    <Fact>
    Public Sub FactoryResetAndExtraInfoFilesComeBackToTheWindow()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   Dim file As String = TempFile("zm_extra.txt")
                   f.dgZones.Rows(3).Cells(11).Value = "Bar"
                   f.TabControlMain.SelectedTab = f.TabPageZoneBuilder
                   ' Answer is queued before the click, because the click opens a modal dialog and
                   ' blocks until it closes. Answer's timer ticks inside that modal loop and types
                   ' the path.
                   Answer(file)
                   f.btnExportExtraInfo.PerformClick()
                   Answer(DialogResult.OK)
                   f.btnFactoryReset.PerformClick()
                   ' The factory reset restores the default name of zone 4; importing the exported
                   ' file must then bring "Bar" back to both the grid and the unit.
                   Assert.True(Ui.Pump(Function() "Zone 4".Equals(f.dgZones.Rows(3).Cells(11).Value)))
                   Answer(file)
                   f.btnImportExtraInfo.PerformClick()
                   Assert.True(Ui.Pump(Function() "Bar".Equals(f.dgZones.Rows(3).Cells(11).Value)))
                   Assert.Equal("Bar", Zm().zones(3).name)
               End Sub)
    End Sub

    <Fact>
    Public Sub CobranetSourcesAreAddedEditedAndRemoved()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   f.TabControlMain.SelectedTab = f.TabPageOthers
                   f.numCobranetSrcBundle.Value = 20
                   f.numCobranetSrcChannel.Value = 3
                   f.textCobranetSrcName.Text = "Remote"
                   f.btnAddCobranetSource.PerformClick()
                   ' A Cobranet source adds one row to its own grid and a ninth row to the sources
                   ' grid, drawn in blue to set it apart from the unit's eight sources.
                   Assert.True(Ui.Pump(Function() f.dgCobranetSources.RowCount = 1 AndAlso f.dgSources.RowCount = 9))
                   Assert.Equal(Color.Blue, f.dgSources.Rows(8).Cells(0).Style.ForeColor)
                   f.dgCobranetSources.Rows(0).Cells(1).Value = "21"
                   Dim cn = Zm().sources_cn.Single
                   ' The new source takes id 9, the next after the eight sources. Editing column 1
                   ' changed its bundle from 20 to 21 while the channel stayed 3.
                   Assert.Equal({9, 21, 3}, {CInt(cn.id), CInt(cn.cn_bundle), CInt(cn.cn_channel)})
                   Assert.Equal("Remote", cn.name)
                   ' This pump only waits for the refresh; its result is not asserted.
                   Ui.Pump(Function() f.dgCobranetSources.Rows(0).Cells(1).Value = 21)
                   f.dgCobranetSources.Rows(0).Selected = True
                   f.btnClearCobranetSource.PerformClick()
                   Assert.Empty(Zm().sources_cn)
                   Assert.True(Ui.Pump(Function() f.dgCobranetSources.RowCount = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub OwnSourcesBroadcastReachesTheUnit()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' Combo index 1 is expected to mean enabled and dynamic, and index 2 to turn
                   ' dynamic off. Unticking source 3 puts 3 in the unit's disabled-source list.
                   f.comboBroadcastEnable.SelectedIndex = 1
                   f.numTxCobranetBundle.Value = 300
                   f.checkBroadcastSrc3.Checked = False
                   Dim b = Zm().cnBroadcast
                   Assert.True(b.enable AndAlso b.dinamic)
                   Assert.Equal(300, CInt(b.bundle))
                   Assert.Equal({3}, b.disabledSources.Select(Function(x) CInt(x)).ToArray)
                   f.comboBroadcastEnable.SelectedIndex = 2
                   Assert.False(Zm().cnBroadcast.dinamic)
                   Assert.True(Ui.Pump(Function() f.comboBroadcastEnable.SelectedIndex = 2 AndAlso Not f.checkBroadcastSrc3.Checked))
               End Sub)
    End Sub

    <Fact>
    Public Sub BackupChannelsAreSetFromTheOutputsList()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenZm(neo)
                   ' Zone 8 is emptied so that output 8 belongs to no zone. The backup checkbox is
                   ' expected to be disabled for output 1, which is still in zone 1, and enabled
                   ' for output 8.
                   neo.foSetZoneComposition(8US, {})
                   f.TabControlMain.SelectedTab = f.TabPageOthers
                   Assert.True(Ui.Pump(Function() f.listOutputs.Items.Count = 8 AndAlso Zm().zones(7).size = 0))
                   f.listOutputs.SelectedIndex = 0
                   Assert.False(f.checkIsBackupCh.Enabled)
                   Assert.Equal("1", f.textCurrentZone.Text)
                   f.listOutputs.SelectedIndex = 7
                   Assert.True(Ui.Pump(Function() f.checkIsBackupCh.Enabled))
                   f.checkIsBackupCh.Checked = True
                   Assert.True(Zm().outputs(7).isBackupCh)
                   Assert.True(Ui.Pump(Function() f.listBackups.Items.Contains("Backup Ch. 8")))
                   f.listOutputs.SelectedIndex = 0
                   ' Choosing a backup while output 1 is selected sets output 1's backup channel
                   ' to 8 on the unit.
                   f.listBackups.SelectedItem = "Backup Ch. 8"
                   Assert.Equal(8, CInt(Zm().outputs(0).bkpChannel))
                   f.listOutputs.SelectedIndex = 7
                   ' Unmarking output 8 as a backup also clears output 1's backup channel back to
                   ' 0.
                   f.checkIsBackupCh.Checked = False
                   Assert.False(Zm().outputs(7).isBackupCh)
                   Assert.Equal(0, CInt(Zm().outputs(0).bkpChannel))
               End Sub)
    End Sub


    <Fact>
    Public Sub ExtensionZoneManagerShowsAndEditsItsSourcesAndZones()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                Dim f = OpenEx(ext)
                Assert.Equal(9, CInt(f.dgOutputConfig.Rows(0).Cells(1).Value))
                Assert.Equal(1, CInt(f.dgSourceInfo.Rows(0).Cells(0).Value))
                ' Zone and source edits made in the extension's window are read back from the
                ' master, through Zm.
                f.dgZoneInfo.Rows(0).Cells(1).Value = "-8"
                Click(f.dgZoneInfo, 2, 0)
                f.dgSourceInfo.Rows(0).Cells(1).Value = "-4"
                Click(f.dgSourceInfo, 2, 0)
                Click(f.dgSourceInfo, 3, 0)
                Click(f.dgSourceInfo, 4, 0)
                Dim z = Zm()
                Assert.Equal(-8, CInt(z.zones(0).gain))
                Assert.True(z.zones(0).mute)
                Assert.Equal(-4, CInt(z.sources(0).gain))
                Assert.True(z.sources(0).mute)
                ' The test expects the clicks on columns 3 and 4 to leave enhancer and equalizer
                ' off. Column 3 of this grid later holds a Cobranet bundle.
                Assert.False(z.sources(0).enhancer OrElse z.sources(0).equalizer)
                Assert.True(Ui.Pump(Function() f.dgZoneInfo.Rows(0).Cells(1).Value = -8 AndAlso f.dgSourceInfo.Rows(0).Cells(2).Value = True))
                ' Routing zone 1 to source 9, the new Cobranet source, makes the extension
                ' window's first source row show id 9 and bundle 20. Editing that bundle there
                ' changes the master's Cobranet source.
                master.foAddCobranetSource(20US, 3, "Remote", "", False)
                master.foSetZoneRoute(1US, 9US, False)
                Assert.True(Ui.Pump(Function() f.dgSourceInfo.Rows(0).Cells(0).Value = 9 AndAlso f.dgSourceInfo.Rows(0).Cells(3).Value = 20))
                f.dgSourceInfo.Rows(0).Cells(3).Value = "21"
                Dim cn = Zm().sources_cn.Single
                Assert.Equal({21, 3}, {CInt(cn.cn_bundle), CInt(cn.cn_channel)})
                Assert.Equal("Remote", cn.name)
            End Sub))
    End Sub

    <Fact>
    Public Sub ExtensionZoneManagerEditsItsOutputsAndPriority()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                Dim f = OpenEx(ext)
                f.dgOutputConfig.Rows(0).Cells(2).Value = "-20"
                Click(f.dgOutputConfig, 3, 0)
                Click(f.dgOutputConfig, 4, 0)
                Click(f.dgOutputConfig, 5, 0)
                ' The extension's first output row is output 9, which is index 8 in the master's
                ' outputs.
                Dim o = Zm().outputs(8)
                Assert.Equal(-20, CInt(o.gain))
                Assert.True(o.mute AndAlso o.loudness AndAlso o.equalizer)
                f.numPrioInVolume.Value = -30
                ' Row 1 is first set to volume override (column 2). The click on column 3 then
                ' switches it to volume offset, and the unit is expected to clear override. A
                ' second click on column 3 turns offset off again.
                Click(f.dgPrioConfig, 2, 1)
                Assert.True(Ui.Pump(Function() f.dgPrioConfig.Rows(1).Cells(2).Value = True))
                Click(f.dgPrioConfig, 3, 1)
                f.dgPrioConfig.Rows(2).Cells(0).Value = "-6"
                ' Priority settings are read from the extension's own data, not from the master's.
                Dim ex = Ui.Connect(Ui.EXTENSION_IP).NeoConfig.zm_ex
                Assert.Equal(-30, CInt(ex.prioInVol))
                Assert.False(ex.outputs(1).prio_modeVolOverride)
                Assert.True(ex.outputs(1).prio_modeVolOffset)
                Assert.Equal(-6, CInt(ex.outputs(2).prio_gain))
                Assert.True(Ui.Pump(Function() f.dgPrioConfig.Rows(1).Cells(3).Value = True))
                Click(f.dgPrioConfig, 3, 1)
                Assert.False(Ui.Connect(Ui.EXTENSION_IP).NeoConfig.zm_ex.outputs(1).prio_modeVolOffset)
            End Sub))
    End Sub

    <Fact>
    Public Sub ExtensionOutputsDetailShowsBackupAndStatus()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                ' Output 10 becomes a backup and output 9 gets 10 as its backup channel. The
                ' extension's window, opened afterwards, shows both.
                master.foSetOutputAsBackup(10US)
                master.foSetBackupChannel(9US, 10US, False)
                Dim f = OpenEx(ext)
                Assert.True(Ui.Pump(Function() f.dgBackupConfig.Rows(1).Cells(0).Value = True))
                Assert.Equal(10, CInt(f.dgBackupConfig.Rows(0).Cells(1).Value))
                Assert.Equal(2, CInt(f.dgOutputStatus.Rows(1).Cells(0).Value))
                Assert.Equal(False, f.dgOutputErrors.Rows(0).Cells(0).Value)
            End Sub))
    End Sub

    <Fact>
    Public Sub DiscoverLinksTheExtensionsInTheRange()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenFlexnet(neo)
                   Try
                       f.CheckBoxIpRank.Checked = True
                       ' An incomplete address disables Discover and turns the text red.
                       f.textIPFrom.Text = "127.0.0"
                       Assert.False(f.btnDiscover.Enabled)
                       Assert.Equal(Color.Red, f.textIPFrom.ForeColor)
                       f.textIPFrom.Text = "127.0.0.3"
                       f.textIPTo.Text = "127.0.0.3"
                       f.btnDiscover.PerformClick()
                       Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 1))
                       ' The range .3 to .3 links one device, whose outputs follow the master's
                       ' eight: 9 to 12, four outputs.
                       Assert.Equal({"NEO4250E", "127.0.0.3", "9 - 12 (4)"}, {f.dgFlexDevices.Rows(0).Cells(1).Value, f.dgFlexDevices.Rows(0).Cells(5).Value, f.dgFlexDevices.Rows(0).Cells(7).Value})
                       f.CheckBoxIpRank.Checked = False
                       f.btnDiscover.PerformClick()
                       Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 2 AndAlso f.comboECIEntry.Items.Count = 4))
                       ' 20 outputs are the master's 8, the 4 of the device at .3, and 8 from the
                       ' second device found.
                       Assert.Equal(20, Zm().outputs.Length)
                   Finally
                       neo.foSetUnlinkAllFlexnetDevices()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub UnlinkSelectedAndAll()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   ' Discovery runs before the window opens, so OpenFlexnet waits for a row for
                   ' every linked slave.
                   neo.foSetLaunchFlexnetDiscover()
                   Dim f = OpenFlexnet(neo)
                   f.dgFlexDevices.ClearSelection()
                   f.dgFlexDevices.Rows(0).Selected = True
                   f.btnUnlink.PerformClick()
                   ' The remaining slave's address is a byte array; it is compared as numbers.
                   Assert.Equal({127, 0, 0, 3}, Slaves().Single.IP.Select(Function(b) CInt(b)).ToArray)
                   Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 1 AndAlso "127.0.0.3".Equals(f.dgFlexDevices.Rows(0).Cells(5).Value)))
                   f.btnUnlinkAll.PerformClick()
                   Assert.Empty(Slaves())
                   Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddDeviceDialogLinksTheAddressGiven()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim fm = OpenFlexnet(neo)
                   Try
                       ' Flexnet opens it with ShowDialog; it is shown modeless here.
                       Dim f As New formFlexnetAddDevice(neo, fm.Location)
                       f.Show()
                       f.txtIP.Text = "127.0.0.9"
                       Assert.False(f.btnAddDevice.Enabled)
                       ' Add stays disabled until a model is chosen in the list and the address is
                       ' complete.
                       f.ListBox1.SelectedIndex = 2
                       Assert.True(f.btnAddDevice.Enabled)
                       f.txtIP.Text = "127.0.0"
                       Assert.False(f.btnAddDevice.Enabled)
                       Assert.Equal(Color.Red, f.txtIP.ForeColor)
                       f.txtIP.Text = "127.0.0.9"
                       f.btnAddDevice.PerformClick()
                       Assert.True(f.IsDisposed OrElse Not f.Visible)
                       ' The device is linked but marked missing, and the grid paints its first
                       ' cell red.
                       Assert.True(Slaves().Single.missing)
                       Assert.True(Ui.Pump(Function() fm.dgFlexDevices.RowCount = 1))
                       Assert.Equal({"NEO2500E", "9 - 10 (2)"}, {fm.dgFlexDevices.Rows(0).Cells(1).Value, fm.dgFlexDevices.Rows(0).Cells(7).Value})
                       Assert.Equal(Color.Red, fm.dgFlexDevices.Rows(0).Cells(0).Style.ForeColor)
                   Finally
                       neo.foSetUnlinkAllFlexnetDevices()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceDetailConnectsToTheExtension()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                Dim f = OpenFlexnet(master)
                ' The detail panel is a private field of the window. Its title and grid are read
                ' by reflection.
                Dim info = Ui.Field(f, "slaveInfo")
                Dim title As Label = Ui.Field(info, "titleLabel")
                Dim grid As DataGridView = Ui.Field(info, "dgInfo")
                f.dgFlexDevices.Rows(0).Selected = True
                f.btnViewDevConfig.PerformClick()
                Assert.True(Ui.Pump(Function() "9".Equals(CStr(grid.Rows(0).Cells(0).Value))))
                Assert.Equal("Connected to NEO_Extension with IP 127.0.0.2", title.Text)
                Assert.Equal(1, CInt(grid.Rows(0).Cells(5).Value))
                f.dgFlexDevices.ClearSelection()
                ' With no row selected, the same button drops the connection, and the panel clears
                ' its title and first cell.
                f.btnViewDevConfig.PerformClick()
                Assert.True(Ui.Pump(Function() title.Text = "No active connection" AndAlso "".Equals(grid.Rows(0).Cells(0).Value)))
                f.dgFlexDevices.Rows(0).Selected = True
                ' Double-clicking a device row opens the same connection as the view button.
                Ui.Invoke(f.dgFlexDevices, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
                Assert.True(Ui.Pump(Function() "9".Equals(CStr(grid.Rows(0).Cells(0).Value))))
            End Sub))
    End Sub

    <Fact>
    Public Sub EciEntryPointReachesTheUnit()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                Dim f = OpenFlexnet(master)
                ' The unit starts with entry point 1. Picking combo index 2 writes 2 to the
                ' master.
                Assert.Equal(1, f.comboECIEntry.SelectedIndex)
                f.comboECIEntry.SelectedIndex = 2
                Assert.Equal(2, CInt(Ui.Connect().NeoConfig.eci.generalEciEntryPoint))
            End Sub))
    End Sub

    <Fact>
    Public Sub ExportImportAndTestNetConfigurations()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Nothing
                   Dim f = OpenFlexnet(neo)
                   Dim file As String = TempFile("flex_cfg.bin")
                   Try
                       neo.foSetLaunchFlexnetDiscover()
                       Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 2))
                       Answer(file)
                       f.btnExportConfig.PerformClick()
                       ' Unlinking everything, then importing the exported file, must bring back
                       ' both devices.
                       f.btnUnlinkAll.PerformClick()
                       Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 0))
                       Answer(file)
                       f.btnImportConfig.PerformClick()
                       Assert.True(Ui.Pump(Function() f.dgFlexDevices.RowCount = 2))
                       ' The test net: hosts from .10 of the unit's network, ids from 2, outputs from 9.
                       Dim net As String = TempFile("test_net.bin")
                       f.numTestSlavesCount.Value = 2
                       Answer(net)
                       f.btnCreateFlexnet.PerformClick()
                       Answer(net)
                       f.btnImportConfig.PerformClick()
                       Assert.True(Ui.Pump(Function() "127.0.0.11".Equals(f.dgFlexDevices.Rows(1).Cells(5).Value)))
                       ' The second test slave is at .11, and its outputs follow the first one's
                       ' eight: 9 to 16, then 17 to 24.
                       Assert.Equal("17 - 24 (8)", f.dgFlexDevices.Rows(1).Cells(7).Value)
                       Assert.True(Slaves().All(Function(s) s.missing))
                   Finally
                       neo.foSetUnlinkAllFlexnetDevices()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LinkMonitorCountsTheMasterAndItsExtensions()
        Ui.Run(Sub() WithLinkedExtension(
            Sub(master, ext)
                ' A second device is linked at an address where the test expects no unit, next to
                ' the answering extension.
                master.foSetAddFlexnetDevice("127.0.0.9", NEO240EN.NEO_DEVICE_MODELS.MODEL_4250e)
                Dim f = OpenFlexnet(master)
                f.CheckLinkMonitor.Checked = True
                Assert.True(f.GroupPingMonitor.Visible AndAlso Not f.GroupBoxExtraInfo.Visible)
                Dim grid = f.dgFlexLinkMonitor
                Assert.True(Ui.Pump(Function() Val(grid.Rows(1).Cells(3).Value) >= 2 AndAlso Val(grid.Rows(8).Cells(1).Value) >= 2))
                Assert.Equal("0", grid.Rows(1).Cells(2).Value)
                Assert.Equal("0", grid.Rows(7).Cells(1).Value)
                f.btnResetStats.PerformClick()
                ' After the reset, the counter in row 2, column 3 starts again at 1.
                Assert.True(Ui.Pump(Function() "1".Equals(grid.Rows(2).Cells(3).Value)))
                ' The window's extension connections are kept to check that Esc disconnects them
                ' when the window closes.
                Dim links As NEO240EN() = Ui.Field(f, "neoExtensions")
                Ui.Invoke(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                Assert.False(links(0).Connected)
            End Sub))
    End Sub

End Class
