' Shows the extended zone-manager data of a connected NEO240EN device in seven grids and a numeric
' priority-input volume, and sends user edits back to the device. A timer polls the connection and
' data state, posts short status messages, and repaints only when construction or the device's
' data_On_Date event has set need2UpdatePanel. UpdatePanel rebuilds the grid rows when the output
' count changes, then fills row i of every grid from outputs(i). Automatico is raised around each
' programmatic grid or control change, so the edit handlers, which each turn one cell edit or
' checkbox click into one device call, ignore the form's own writes.
Imports MELDAREL.Device
Imports MELDAREL.Device.NEO240EN

Public Class formZoneManagerEx


    ''' <summary>
    ''' Declared WithEvents so NeoOnDate can handle the device's data_On_Date event.
    ''' </summary>
    Private WithEvents neo As NEO240EN
    ''' <summary>
    ''' Set last in the constructor; every handler exits while it is False, so events raised during
    ''' InitializeComponent do nothing.
    ''' </summary>
    Private Iniciado As Boolean
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' Forces the first timer tick that finds up-to-date data to fill the grids.
        need2UpdatePanel = True
        Iniciado = True
    End Sub

    ''' <summary>
    ''' While True, the edit and selection handlers return at once, so changes made by code are not
    ''' sent back to the device or re-entered.
    ''' </summary>
    Private Automatico As Boolean

    Private need2UpdatePanel As Boolean
    Private lastMessage As Date
    ''' <summary>
    ''' Starts at 0, so the first data set with any outputs triggers BuildDataGrids.
    ''' </summary>
    Private currOutputsCount As UInt16

    Private Sub formLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Offsets the window from the caller's point, e.g. parent at (100,200) puts this form at
        ' (120,240).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Only raises the flag; the grid work is left to Timer1_Tick.
    ''' </summary>
    Private Sub NeoOnDate() Handles neo.data_On_Date
        need2UpdatePanel = True
    End Sub

    Private Sub BuildDataGrids(ByVal outputsCount As UInt16)
        Automatico = True

        dgSourceInfo.Rows.Clear()
        dgZoneInfo.Rows.Clear()
        dgOutputConfig.Rows.Clear()
        dgOutputStatus.Rows.Clear()
        dgOutputErrors.Rows.Clear()
        dgBackupConfig.Rows.Clear()
        dgPrioConfig.Rows.Clear()

        ' Rows.Add(count) appends that many empty rows, e.g. 8 outputs gives 8 rows in each grid,
        ' so row i lines up with outputs(i).
        dgSourceInfo.Rows.Add(outputsCount)
        dgZoneInfo.Rows.Add(outputsCount)
        dgOutputConfig.Rows.Add(outputsCount)

        dgOutputStatus.Rows.Add(outputsCount)
        dgOutputErrors.Rows.Add(outputsCount)
        dgBackupConfig.Rows.Add(outputsCount)
        dgPrioConfig.Rows.Add(outputsCount)
        currOutputsCount = outputsCount
        ' Clears the suppression flag on exit, which is why UpdatePanel raises it again right
        ' after calling this.
        Automatico = False
    End Sub

    Private Sub UpdatePanel()
        ' Any error jumps to L0, which clears the flags but leaves need2UpdatePanel True, so the
        ' next tick retries.
        On Error GoTo L0
        ' Keeps its value between calls and blocks re-entry while a refresh is running.
        Static updating As Boolean = False
        If Not Iniciado Then Exit Sub

        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If Not neo.OnDate(NEO_DATA_VERSIONS.ZoneMgr_Extended) Then Exit Sub


        If updating Then Exit Sub
        updating = True
        Automatico = True

        If neo.NeoConfig.zm_ex.outputs Is Nothing Then GoTo L0

        ' An unchanged count reuses the existing rows, so only the cell values are rewritten.
        If currOutputsCount <> neo.NeoConfig.zm_ex.outputs.Length Then
            BuildDataGrids(neo.NeoConfig.zm_ex.outputs.Length)
            Automatico = True
        End If

        Dim i As Integer

        ' The order of values in each SetValues call fixes the cell indexes the handlers read,
        ' e.g. in dgOutputConfig cell 0 is localId, 2 gain, 3 mute, 4 loudness, 5 equalizer.
        For i = 0 To neo.NeoConfig.zm_ex.outputs.Length - 1
            With neo.NeoConfig.zm_ex.outputs(i)
                dgSourceInfo.Rows(i).SetValues(.src_id, .src_gain, .src_mute, .src_cn_bundle, .src_cn_channel, .src_simeId)
                dgZoneInfo.Rows(i).SetValues(.zone_id, .zone_gain, .zone_mute)

                dgOutputConfig.Rows(i).SetValues(.localId, .outputId, .gain, .mute, .loudness, .equalizer)

                dgOutputStatus.Rows(i).SetValues(.localId, .emgActive, .fltActive)
                dgOutputErrors.Rows(i).SetValues(.errorLineA, .errorLineB, .errorLineOpenC, .errorLineShortC, .errorZMeas, .errorAmp)
                dgBackupConfig.Rows(i).SetValues(.isBackupCh, .bkpChannel, .swicthedToBkp, .errorBkpSwitch)

                dgPrioConfig.Rows(i).SetValues(.prio_gain, .prio_modeMuteOverride, .prio_modeVolOverride, .prio_modeVolOffset)
            End With
        Next

        ' Written while Automatico is True, so numPrioInVolume_ValueChanged does not send the
        ' value straight back.
        numPrioInVolume.Value = neo.NeoConfig.zm_ex.prioInVol

        AddMessage("Data Updated")


        ' Reached only on the success path; the error and missing-outputs paths keep the refresh
        ' pending.
        need2UpdatePanel = False

L0:
        Automatico = False
        updating = False

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If Not Iniciado Then Exit Sub

        ' A message posted at 10:00:00 is blanked by the first tick at or after 10:00:03.
        If (DateTime.Now - lastMessage).TotalSeconds >= 3 Then ToolStripStatusLabel1.Text = ""

        If (neo Is Nothing) Then Exit Sub

        If Not neo.Connected Then
            ' Posted again on every tick, so lastMessage keeps moving and the text stays until the
            ' device reconnects.
            AddMessage("Not Connected")
            Exit Sub
        End If

        If Not neo.OnDate(NEO_DATA_VERSIONS.ZoneMgr_Extended) Then
            AddMessage("Retrieving Data")
            Exit Sub
        End If

        If need2UpdatePanel Then
            UpdatePanel()
        End If

    End Sub

    Private Sub AddMessage(ByVal msg As String)
        ToolStripStatusLabel1.Text = msg
        lastMessage = DateTime.Now
    End Sub

    ''' <summary>
    ''' Sends volume edits from the source and zone grids; cell 0 of the edited row supplies the id.
    ''' </summary>
    Private Sub dgSources_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgSourceInfo.CellValueChanged, dgZoneInfo.CellValueChanged

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub

        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub


        If dgSourceInfo.Rows Is Nothing Then Exit Sub
        If dgSourceInfo.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        ' Sender is late-bound, so the row comes from whichever of the two grids raised the event.
        Dim row As DataGridViewRow = sender.Rows(e.RowIndex)
        Dim iSrcId As Byte

        If e.ColumnIndex = 1 Then 'Volume
            ' Column 1 is the gain in both grids; the sender decides whether a zone or a source
            ' volume is set.
            If sender Is dgZoneInfo Then neo.foSetZoneVolume(row.Cells(0).Value, row.Cells(1).Value, False) : Exit Sub
            neo.foSetSourceVolume(row.Cells(0).Value, row.Cells(1).Value, False)
            Exit Sub
        End If


        If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then  'Src_bundle or src_channel
            ' Cell 0 must parse as a Byte (0 to 255); otherwise nothing is sent.
            If Byte.TryParse(row.Cells(0).Value, iSrcId) Then
                ' Both bundle and channel are sent together, whichever of the two columns changed.
                neo.foEditCobranetSource(iSrcId, row.Cells(3).Value, row.Cells(4).Value, False)
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Handles checkbox clicks in the source and zone grids; only column 2 (mute) acts.
    ''' </summary>
    Private Sub dgSources_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgSourceInfo.CellContentClick, dgZoneInfo.CellContentClick
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If dgSourceInfo.Rows Is Nothing Then Exit Sub
        If dgSourceInfo.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub


        Dim row As DataGridViewRow = sender.Rows(e.RowIndex)

        'Mute
        If e.ColumnIndex = 2 Then
            ' On a checkbox content click the cell still holds the old value, so Not gives the
            ' state the user just asked for.
            If sender Is dgZoneInfo Then neo.foSetZoneMute(row.Cells(0).Value, Not row.Cells(2).Value, False) : Exit Sub
            neo.foSetSourceMute(row.Cells(0).Value, Not row.Cells(2).Value, False)
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Handles committed edits in the output grid; cell 0 (localId) identifies the output.
    ''' </summary>
    Private Sub dgOutputs_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgOutputConfig.CellValueChanged
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub

        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub


        If dgOutputConfig.Rows Is Nothing Then Exit Sub
        If dgOutputConfig.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        Dim row As DataGridViewRow = dgOutputConfig.Rows(e.RowIndex)

        'Gain
        If e.ColumnIndex = 2 Then
            neo.foSetOutputVolume(row.Cells(0).Value, row.Cells(2).Value, False)
            Exit Sub
        End If


        'channels
        If e.ColumnIndex = 14 Or e.ColumnIndex = 15 Then
            ' Columns 14 and 15 are sent as a pair, so either edit resends both values.
            neo.foSetOutputExtraInfo(row.Cells(0).Value, row.Cells(14).Value, row.Cells(15).Value)
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Each checkbox column maps to one device toggle, again sending the inverted pending value.
    ''' </summary>
    Private Sub dgOutputs_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgOutputConfig.CellContentClick
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If dgOutputConfig.Rows Is Nothing Then Exit Sub
        If dgOutputConfig.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        Dim row As DataGridViewRow = dgOutputConfig.Rows(e.RowIndex)

        'Mute
        If e.ColumnIndex = 3 Then
            neo.foSetOutputMute(row.Cells(0).Value, Not row.Cells(3).Value, False)
            Exit Sub
        End If

        'loudness
        If e.ColumnIndex = 4 Then
            neo.foSetOutputLoudness(row.Cells(0).Value, Not row.Cells(4).Value, False)
            Exit Sub
        End If

        'EQ
        If e.ColumnIndex = 5 Then
            neo.foSetOutputEqualizer(row.Cells(0).Value, Not row.Cells(5).Value, False)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Keeps one selection across this group of grids by clearing the others.
    ''' </summary>
    Private Sub dg1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSourceInfo.SelectionChanged, dgOutputConfig.SelectionChanged, dgZoneInfo.SelectionChanged, dgPrioConfig.SelectionChanged
        On Error GoTo L0
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        ' ClearSelection raises SelectionChanged on the cleared grids; the flag stops those calls
        ' from clearing again.
        Automatico = True

        If Not sender.Equals(dgOutputConfig) Then dgOutputConfig.ClearSelection()
        If Not sender.Equals(dgZoneInfo) Then dgZoneInfo.ClearSelection()
        If Not sender.Equals(dgSourceInfo) Then dgSourceInfo.ClearSelection()
        If Not sender.Equals(dgPrioConfig) Then dgPrioConfig.ClearSelection()

L0:
        Automatico = False
    End Sub

    ''' <summary>
    ''' dgPrioConfig is in both handler lists, so a selection there clears both groups, because each
    ''' handler resets Automatico before returning.
    ''' </summary>
    Private Sub dg2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOutputStatus.SelectionChanged, dgOutputErrors.SelectionChanged, dgBackupConfig.SelectionChanged, dgPrioConfig.SelectionChanged
        On Error GoTo L0
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        Automatico = True

        If Not sender.Equals(dgOutputStatus) Then dgOutputStatus.ClearSelection()
        If Not sender.Equals(dgOutputErrors) Then dgOutputErrors.ClearSelection()
        If Not sender.Equals(dgBackupConfig) Then dgBackupConfig.ClearSelection()

L0:
        Automatico = False
    End Sub

    Private Sub numPrioInVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPrioInVolume.ValueChanged

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub

        ' Convert.ToSByte rounds the decimal to the nearest integer (ties to even) and throws
        ' outside -128 to 127.
        neo.foSetPrioInVolume(System.Convert.ToSByte(Me.numPrioInVolume.Value))

    End Sub

    ''' <summary>
    ''' Rebuilds the full priority config for one output from its row, with the clicked checkbox
    ''' taken as toggled.
    ''' </summary>
    Private Sub dgPrioConfig_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgPrioConfig.CellContentClick
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If dgPrioConfig.Rows Is Nothing Then Exit Sub
        If dgPrioConfig.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        If e.ColumnIndex < 1 Or e.ColumnIndex > 3 Then Exit Sub

        Dim row As DataGridViewRow = dgPrioConfig.Rows(e.RowIndex)
        Dim outputId As Byte
        Dim modeChanged As Boolean
        Dim modeVolOverride As Boolean
        Dim modeMuteOverride As Boolean
        Dim modeVolOffset As Boolean
        Dim volOffset As SByte

        ' The output id is the 1-based row position, e.g. row index 1 gives output 2, not a value
        ' read from a cell.
        outputId = e.RowIndex + 1
        ' Cell 0 holds prio_gain and must fit an SByte.
        volOffset = row.Cells(0).Value


        If e.ColumnIndex = 1 Then
            modeMuteOverride = Not row.Cells(1).Value
        Else
            modeMuteOverride = row.Cells(1).Value
        End If

        If e.ColumnIndex = 2 Then
            modeVolOverride = Not row.Cells(2).Value
        Else
            modeVolOverride = row.Cells(2).Value
        End If

        If e.ColumnIndex = 3 Then
            modeVolOffset = Not row.Cells(3).Value
            ' Turning the offset mode on clears volume override, e.g. override set and offset
            ' clicked sends override False, offset True.
            If modeVolOverride And modeVolOffset Then modeVolOverride = False
        Else
            modeVolOffset = row.Cells(3).Value
        End If

        ' modeChanged is True when any of the three modes is set and False only when all are off.
        modeChanged = modeMuteOverride Or modeVolOverride Or modeVolOffset

        neo.foSetOutputPrioConfig(outputId, modeChanged, modeMuteOverride, modeVolOverride, modeVolOffset, volOffset)

    End Sub

    Private Sub dgPrioConfig_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgPrioConfig.CellValueChanged
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If (neo Is Nothing) Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If dgPrioConfig.Rows Is Nothing Then Exit Sub
        If dgPrioConfig.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' Only the offset column is handled here; checkbox columns 1 to 3 go through
        ' dgPrioConfig_CellContentClick, so their later commit events are ignored to avoid a
        ' second send.
        If Not e.ColumnIndex = 0 Then Exit Sub

        Dim row As DataGridViewRow = dgPrioConfig.Rows(e.RowIndex)
        Dim outputId As Byte
        Dim modeChanged As Boolean
        Dim modeVolOverride As Boolean
        Dim modeMuteOverride As Boolean
        Dim modeVolOffset As Boolean
        Dim volOffset As SByte

        outputId = e.RowIndex + 1
        modeMuteOverride = row.Cells(1).Value
        modeVolOverride = row.Cells(2).Value
        modeVolOffset = row.Cells(3).Value
        volOffset = row.Cells(0).Value

        modeChanged = modeMuteOverride Or modeVolOverride Or modeVolOffset

        neo.foSetOutputPrioConfig(outputId, modeChanged, modeMuteOverride, modeVolOverride, modeVolOffset, volOffset)
    End Sub

End Class
