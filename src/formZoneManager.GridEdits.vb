' Turns user edits in the sources, outputs, zones and channel grids, and in the output and backup
' controls, into commands on the connected device object neo. Every handler returns early unless
' Iniciado is set, Automatico is clear, and neo exists and is connected. It then reads the device
' id from the row's first cell, or from the "Output N" list text, and calls one foSet method.
' Handlers do not redraw anything; they set need2UpdatePanel, and Timer1_Tick later refreshes the
' panel. Zone additions are queued in zonesToAdd and sent by the timer after a short countdown.
Imports MELDAREL.Device

Partial Public Class formZoneManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every Timer1 interval and is the only place in this file that acts on
    ''' need2UpdatePanel and zonesToAdd, so edits made between two ticks are batched into one
    ''' refresh.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        If Not Iniciado Then
            Return
        End If

        ' Messages from AddMessage are cleared three seconds after their timestamp, but only once
        ' the form is initialized, because the Iniciado check comes first.
        If (Date.Now - Me.lastMessage).TotalSeconds >= 3 Then
            Me.ToolStripStatusLabel1.Text = ""
        End If


        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            ' This is rewritten on every tick while disconnected, so the three-second clearing
            ' never removes it until the connection returns.
            Me.AddMessage("Not Connected")
            Return
        End If

        ' Until OnDate reports all data current, nothing below runs, so queued zone additions and
        ' panel refreshes wait for a full data load.
        If Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.AllData) Then
            Me.AddMessage("Retrieving Data")
            Return
        End If

        ' Queued zones are sent only while group and sound data (both flags combined in one mask)
        ' report current. The countdown drops by one per tick and, at zero, sends the whole
        ' pending count in one foSetAddZones call. Each click of btnAddZone resets the countdown,
        ' so rapid clicks collapse into a single request.
        If zonesToAdd > 0 Then
            If neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.GroupsData Or NEO240EN.NEO_DATA_VERSIONS.SoundData) Then
                'wait
                If zonesToAddTimeout > 0 Then
                    zonesToAddTimeout -= 1
                Else
                    Me.neo.foSetAddZones(zonesToAdd)
                    zonesToAdd = 0
                End If
            End If
        End If

        ' When the Others tab is visible, its controls are reloaded through TabPage2_Enter after
        ' the panel update. The Nothing arguments are only passed on to
        ' listOutputs_SelectedIndexChanged, which does not read them.
        If need2UpdatePanel Then
            'update panel
            Me.UpdatePanel()
            If Me.TabControlMain.SelectedTab.Equals(Me.TabPageOthers) Then
                Me.TabPage2_Enter(Nothing, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stamps the time of the message so Timer1_Tick can clear it three seconds later.
    ''' </summary>
    Private Sub AddMessage(msg As String)
        Me.ToolStripStatusLabel1.Text = msg
        Me.lastMessage = Date.Now
    End Sub

#Region "Sources"


    ''' <summary>
    ''' Cell 0 holds the source number, cell 1 the volume, and cells 6 and 7 the name and
    ''' description. CellValueChanged also fires when code fills the grid, which is why the
    ''' Automatico guard comes first.
    ''' </summary>
    Private Sub dgSources_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSources.CellValueChanged


        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgSources.Rows Is Nothing Then
            Return
        End If

        If dgSources.Rows.Count <= 0 Then
            Return
        End If

        ' Header cells report a row or column index of -1, so they are ignored here.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgSources.Rows(e.RowIndex)

        If e.ColumnIndex = 1 Then
            'set volume
            Dim sVol As SByte
            ' The volume must parse as an SByte (-128 to 127). Text such as "abc" or "200" fails
            ' TryParse, so nothing is sent and no refresh is requested.
            If SByte.TryParse(row.Cells(1).Value, sVol) Then
                Me.neo.foSetSourceVolume(row.Cells(0).Value, sVol, False)
                Me.need2UpdatePanel = True
            End If
        ElseIf e.ColumnIndex = 6 Or e.ColumnIndex = 7 Then
            'set source name/desc
            Dim bSource As Byte
            ' Name and description are always sent together, whichever of the two columns changed.
            If Byte.TryParse(row.Cells(0).Value, bSource) Then
                Me.neo.foSetSourceExtraInfo(bSource, row.Cells(6).Value, row.Cells(7).Value)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Cells 2, 3 and 4 are the mute, enhancer and equalizer checkboxes. For a checkbox,
    ''' CellContentClick runs before the clicked value is committed, so the cell still holds the old
    ''' state and Not gives the state being requested.
    ''' </summary>
    Private Sub dgSources_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSources.CellContentClick
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgSources.Rows Is Nothing Then
            Return
        End If

        If dgSources.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgSources.Rows(e.RowIndex)

        If e.ColumnIndex = 2 Then
            'toggle mute
            Me.neo.foSetSourceMute(row.Cells(0).Value, Not row.Cells(2).Value, False)
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = 3 Then
            'toggle enhancer
            If row.Cells(0).Value < 9 Then 'enhancer
                Me.neo.foSetSourceEnhancer(row.Cells(0).Value, Not row.Cells(3).Value, False)
            End If
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = 4 Then
            'toggle equalizer
            If row.Cells(0).Value < 9 Then 'equalizer
                ' This uses the same below-9 limit as the enhancer branch.
                Me.neo.foSetSourceEqualizer(row.Cells(0).Value, Not row.Cells(4).Value, False)
            End If
            Me.need2UpdatePanel = True
        End If

    End Sub

#End Region

#Region "Outputs"
    ''' <summary>
    ''' The gain column stores output gain and zone gain separately, but the device receives their
    ''' sum as the output volume, clamped to the range -100 to 0. For example, -20 plus -10 sends
    ''' -30, -60 plus -50 sends -100, and 5 plus 3 sends 0. If the zone gain cell does not parse,
    ''' nothing is sent.
    ''' </summary>
    Private Sub dgOutputs_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOutputs.CellValueChanged
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgOutputs.Rows Is Nothing Then
            Return
        End If

        If dgOutputs.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgOutputs.Rows(e.RowIndex)

        If e.ColumnIndex = Me.colOutputGain.Index Then
            Dim gain As Integer
            Dim zoneGain As Integer

            If Integer.TryParse(row.Cells(Me.colOutputGain.Index).Value, gain) Then
                'change gain
                If Integer.TryParse(row.Cells(Me.colOutputZoneGain.Index).Value, zoneGain) Then
                    'change zone gain
                    gain += zoneGain
                    If gain > 0 Then
                        gain = 0
                    End If

                    If gain < -100 Then
                        gain = -100
                    End If

                    Me.neo.foSetOutputVolume(row.Cells(0).Value, gain, False)

                    Me.need2UpdatePanel = True
                End If
            End If

        ElseIf e.ColumnIndex = Me.colOutputTotalGain.Index Then
            'change total gain

            Dim gain As Integer

            ' A typed total gain is sent directly as the output volume, clamped to the same range
            ' of -100 to 0.
            If Integer.TryParse(row.Cells(Me.colOutputTotalGain.Index).Value, gain) Then

                If gain > 0 Then
                    gain = 0
                End If

                If gain < -100 Then
                    gain = -100
                End If

                Me.neo.foSetOutputVolume(row.Cells(0).Value, gain, False)

                Me.need2UpdatePanel = True
            End If

        ElseIf e.ColumnIndex = Me.colOutputZoneGain.Index Then
            'change zone gain

            Dim gain As Integer
            Dim zoneId As UInt16


            ' Zone gain is sent for the row's zone rather than for the output, and its range is
            ' -100 to 100. A zone id of 0, or one that does not parse, sends nothing.
            If UInt16.TryParse(row.Cells(Me.colOutputZoneId.Index).Value, zoneId) Then
                If zoneId > 0 And Integer.TryParse(row.Cells(Me.colOutputZoneGain.Index).Value, gain) Then
                    If gain > 100 Then
                        gain = 100
                    End If
                    If gain < -100 Then
                        gain = -100
                    End If
                    Me.neo.foSetZoneVolume(zoneId, gain, False)

                    Me.need2UpdatePanel = True
                End If
            End If


        ElseIf e.ColumnIndex = Me.colOutputName.Index Or e.ColumnIndex = Me.colOutputDesc.Index Then
            'change info

            Me.neo.foSetOutputExtraInfo(row.Cells(0).Value, row.Cells(Me.colOutputName.Index).Value, row.Cells(Me.colOutputDesc.Index).Value)
        End If


    End Sub

    Private Sub dgOutputs_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOutputs.CellContentClick
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgOutputs.Rows Is Nothing Then
            Return
        End If

        If dgOutputs.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgOutputs.Rows(e.RowIndex)

        ' These are fixed column positions, unlike the colOutput column objects used in
        ' dgOutputs_CellValueChanged, so they must be updated if the grid's columns move.
        Dim colMute As Integer = 6
        Dim colLoudness As Integer = 7
        Dim colEq As Integer = 8

        ' This follows the same pre-commit rule as the source checkboxes: Not on the old cell
        ' value is the state being requested.
        If e.ColumnIndex = colMute Then
            'toggle mute
            Me.neo.foSetOutputMute(row.Cells(0).Value, Not row.Cells(colMute).Value, False)
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = colLoudness Then
            'toggle loudness
            Me.neo.foSetOutputLoudness(row.Cells(0).Value, Not row.Cells(colLoudness).Value, False)
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = colEq Then
            'toggle equalizer
            Me.neo.foSetOutputEqualizer(row.Cells(0).Value, Not row.Cells(colEq).Value, False)
            Me.need2UpdatePanel = True
        End If
    End Sub
#End Region


#Region "Zones"
    ''' <summary>
    ''' Cell 0 is the zone number, cell 2 the routed source, cell 3 the volume, and the colZone
    ''' columns the name and description.
    ''' </summary>
    Private Sub dgZones_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgZones.CellValueChanged
        'if not change zone source -> change zone info
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgZones.Rows Is Nothing Then
            Return
        End If

        If dgZones.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgZones.Rows(e.RowIndex)
        If e.ColumnIndex = 2 Then
            ' A negative route value is not sent, but the refresh is still requested.
            If row.Cells(2).Value >= 0 Then
                Me.neo.foSetZoneRoute(row.Cells(0).Value, row.Cells(2).Value, False)
            End If
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = 3 Then
            Dim zoneVol As SByte
            ' The volume must fit in an SByte, and the refresh is requested even when parsing
            ' fails.
            If SByte.TryParse(row.Cells(3).Value, zoneVol) Then
                Me.neo.foSetZoneVolume(row.Cells(0).Value, zoneVol, False)
            End If
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = Me.colZoneName.Index Or e.ColumnIndex = Me.colZoneDesc.Index Then

            Me.neo.foSetZoneExtraInfo(row.Cells(0).Value, row.Cells(Me.colZoneName.Index).Value, row.Cells(Me.colZoneDesc.Index).Value)

        End If


    End Sub

    Private Sub dgZones_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgZones.CellContentClick
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgZones.Rows Is Nothing Then
            Return
        End If

        If dgZones.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgZones.Rows(e.RowIndex)

        ' Cells 4 and 5 are the mute and disarm checkboxes, read before the click is committed, so
        ' Not gives the new state.
        If e.ColumnIndex = 4 Then
            'toggle mute
            Me.neo.foSetZoneMute(row.Cells(0).Value, Not row.Cells(4).Value, False)
            Me.need2UpdatePanel = True
        ElseIf e.ColumnIndex = 5 Then
            'toggle disarm
            Me.neo.foSetZoneDisarm(row.Cells(0).Value, Not row.Cells(5).Value, False)
            Me.need2UpdatePanel = True
        End If
    End Sub

    ''' <summary>
    ''' Any edit in a row resends that row's first three cells together. The check against
    ''' Rows.Count rejects a row index past the end of the grid.
    ''' </summary>
    Private Sub dgCobranetSources_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCobranetSources.CellValueChanged

        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgCobranetSources.Rows Is Nothing Then
            Return
        End If

        If dgCobranetSources.Rows.Count <= e.RowIndex Then
            Return
        End If

        If dgCobranetSources.SelectedRows Is Nothing Then
            Return
        End If

        ' The row is looked up by e.RowIndex, not by the current selection.
        Me.neo.foEditCobranetSource(dgCobranetSources.Rows(e.RowIndex).Cells(0).Value, dgCobranetSources.Rows(e.RowIndex).Cells(1).Value, dgCobranetSources.Rows(e.RowIndex).Cells(2).Value, False)

    End Sub

    Private Sub dgHiddenSources_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgHiddenSources.CellContentClick
        Dim editing As Boolean

        If Not Iniciado Or Automatico Then
            Return
        End If


        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgHiddenSources.Rows Is Nothing Then
            Return
        End If

        If dgHiddenSources.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgHiddenSources.Rows(e.RowIndex)

        ' Cell 3 holds the row's edit flag. A click on that column inverts the read value to match
        ' the state the click is about to commit.
        editing = CBool(row.Cells(3).Value)

        If e.ColumnIndex = 3 Then
            'click en editar
            editing = Not editing
        End If


    End Sub

    Private Sub dgHiddenSources_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgHiddenSources.CellValueChanged
        If Not Iniciado Or Automatico Then
            Return
        End If


        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If dgHiddenSources.Rows Is Nothing Then
            Return
        End If

        If dgHiddenSources.Rows.Count <= 0 Then
            Return
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If

        Dim row As DataGridViewRow = Me.dgHiddenSources.Rows(e.RowIndex)

        ' These implicit conversions read an empty cell (Nothing) as 0, which the validation below
        ' then rejects.
        Dim discover As UInt16 = row.Cells(4).Value
        Dim deviceID As UInt16 = row.Cells(1).Value
        Dim channel As Byte = row.Cells(5).Value
        Dim volume As SByte = row.Cells(2).Value


        ' A row is rejected if the discover or device id is 0 or the channel is outside 1 to 8.
        ' For example, channel 9 reloads the sources on the panel and shows "Invalid value".
        If discover = 0 Or deviceID = 0 Or channel = 0 Or channel > 8 Then
            'paila
            'update panel
            Me.UpdateSourcesOnPanel()
            Me.AddMessage("Invalid value")
            Return
        End If


    End Sub

#End Region

#Region "Others"
    ''' <summary>
    ''' On Error Resume Next makes any failing statement be skipped and execution continue. This
    ''' keeps the final reset of Automatico running even if a lookup below fails.
    ''' </summary>
    Private Sub listOutputs_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles listOutputs.SelectedIndexChanged
        On Error Resume Next

        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If listOutputs.Items.Count < 0 Then
            Return
        End If

        If neo.NeoConfig.zm.outputs Is Nothing Then
            Return
        End If

        If Not (neo.NeoConfig.zm.outputs.Length > 0) Then
            Return
        End If

        Dim isBackupCh As Boolean = False
        Dim outputStr As String
        Dim output As UInt16
        ' With no output selected, the backup list is reset to its first entry. Its own handler
        ' also finds no selected output and returns without sending anything.
        If listOutputs.SelectedIndex < 0 Then
            'clear
            Me.listBackups.SelectedIndex = 0
            Me.textCurrentZone.Text = ""
            Return
        Else
            'load
            outputStr = listOutputs.SelectedItem.ToString
            If Not outputStr.Contains("Output ") Then
                Return
            End If

            outputStr = outputStr.Replace("Output ", "")
            ' List entries read "Output N" with N counted from 1, so every array access below uses
            ' output - 1. For example, "Output 3" reads outputs(2).
            output = CUInt(outputStr)
        End If


        If output > Me.neo.NeoConfig.zm.outputs.Length Then
            Return
        End If

        ' Automatico stays set while the checkbox and backup list are filled. Their change
        ' handlers therefore return early instead of sending the loaded values back to the device.
        Me.Automatico = True

        Me.checkIsBackupCh.Checked = Me.neo.NeoConfig.zm.outputs(output - 1).isBackupCh


        ' An output already assigned to a zone cannot be switched to a backup channel, so the
        ' checkbox is locked and the zone number is shown.
        If Me.neo.NeoConfig.zm.outputs(output - 1).zone > 0 Then
            Me.textCurrentZone.Text = CStr(CUInt((Me.neo.NeoConfig.zm.outputs(output - 1).zone)))
            Me.checkIsBackupCh.Enabled = False

        Else
            Me.textCurrentZone.Text = "none"
            Me.checkIsBackupCh.Enabled = True
        End If

        ' A backup channel cannot itself have a backup, so the list is cleared and disabled.
        If Me.neo.NeoConfig.zm.outputs(output - 1).isBackupCh Then
            'no bkp
            Me.listBackups.SelectedIndex = -1
            Me.listBackups.Enabled = False
        Else
            Me.listBackups.Enabled = True

            ' Entry 0 of listBackups stands for no backup channel. The loop starts at 1 and
            ' matches the "Backup Ch. N" entry whose N equals the stored bkpChannel.
            If Me.neo.NeoConfig.zm.outputs(output - 1).bkpChannel = 0 Then
                Me.listBackups.SelectedIndex = 0

            Else
                Dim backup As UInt16
                Dim backupStr As String
                For index As Integer = 1 To listBackups.Items.Count - 1
                    backupStr = listBackups.Items(index).ToString

                    If Not backupStr.Contains("Backup Ch. ") Then
                        Continue For
                    End If

                    backupStr = backupStr.Replace("Backup Ch. ", "")
                    backup = backupStr
                    If backup = Me.neo.NeoConfig.zm.outputs(output - 1).bkpChannel Then
                        listBackups.SelectedIndex = index
                        Exit For
                    End If

                Next
            End If
        End If

        Me.Automatico = False
    End Sub

    ''' <summary>
    ''' Checking the box sends foSetOutputAsBackup for the selected output, and unchecking it sends
    ''' foSetClearBackupChannel. sender is read late-bound as the checkbox.
    ''' </summary>
    Private Sub checkIsBackupCh_CheckedChanged(sender As Object, e As System.EventArgs) Handles checkIsBackupCh.CheckedChanged
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If neo.NeoConfig.zm.zones Is Nothing Then
            Return
        End If

        If neo.NeoConfig.zm.outputs Is Nothing Then
            Return
        End If

        If listOutputs.Items.Count = 0 Then
            Return
        End If

        If listOutputs.SelectedIndex < 0 Then
            Return
        End If


        Dim outputStr As String = listOutputs.SelectedItem.ToString
        If Not outputStr.Contains("Output ") Then
            Return
        End If

        outputStr = outputStr.Replace("Output ", "")
        ' Convert.ToUInt16 throws on text that is not a number, and this handler has no error
        ' trap.
        Dim output As UInt16 = Convert.ToUInt16(outputStr)

        If sender.Checked Then
            'set bkp
            Me.neo.foSetOutputAsBackup(output)

            Me.need2UpdatePanel = True
        Else
            'reset to normal
            Me.neo.foSetClearBackupChannel(output, False)
            Me.need2UpdatePanel = True

        End If


    End Sub

    ''' <summary>
    ''' Index 0 sends a backup channel of 0. Any other entry must parse as "Backup Ch. N" with N
    ''' from 1 to the output count. For example, "Backup Ch. 3" with eight outputs sends
    ''' foSetBackupChannel(output, 3).
    ''' </summary>
    Private Sub listBackups_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles listBackups.SelectedIndexChanged
        On Error Resume Next
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If listOutputs.Items.Count < 0 Then
            Return
        End If

        If neo.NeoConfig.zm.outputs Is Nothing Then
            Return
        End If

        If Not (neo.NeoConfig.zm.outputs.Length > 0) Then
            Return
        End If

        If listOutputs.SelectedIndex < 0 Then
            listBackups.SelectedIndex = 0
            Return
        End If

        Dim outputStr As String = listOutputs.SelectedItem.ToString
        If Not outputStr.Contains("Output ") Then
            Return
        End If

        outputStr = outputStr.Replace("Output ", "")
        Dim output As UInt16 = CUShort(outputStr)
        If output < 1 Or output > neo.NeoConfig.zm.outputs.Length Then
            Return
        End If

        Dim bkpCh As UInt16
        If listBackups.SelectedIndex = 0 Then
            bkpCh = 0
        Else
            outputStr = listBackups.SelectedItem.ToString
            If Not outputStr.Contains("Backup Ch. ") Then
                Return
            End If

            outputStr = outputStr.Replace("Backup Ch. ", "")
            ' This relies on implicit string-to-UInt16 conversion. Errors are skipped because of
            ' the On Error Resume Next at the top.
            bkpCh = outputStr
            If bkpCh < 1 Or bkpCh > neo.NeoConfig.zm.outputs.Length Then
                Return
            End If
        End If

        Me.neo.foSetBackupChannel(output, bkpCh, False)

        Me.need2UpdatePanel = True


    End Sub

    Private Sub TabPageZoneBuilder_Enter(sender As Object, e As System.EventArgs) Handles TabPageZoneBuilder.Enter

        Me.UpdateBuilderTab()

    End Sub

    ''' <summary>
    ''' The loader is called explicitly because assigning a SelectedIndex the list already has
    ''' raises no SelectedIndexChanged, so the controls would otherwise not refresh on entry.
    ''' </summary>
    Private Sub TabPage2_Enter(sender As Object, e As System.EventArgs) Handles TabPageOthers.Enter
        If listOutputs.Items.Count > 0 Then
            If Me.listOutputs.SelectedIndex < 0 Then
                Me.listOutputs.SelectedIndex = 0
            End If
            Me.listOutputs_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub checkListChannels_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs)
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        If neo.NeoConfig.zm.zones Is Nothing Then
            Return
        End If

        If neo.NeoConfig.zm.outputs Is Nothing Then
            Return
        End If

        If sender.SelectedItem Is Nothing Then
            Return
        End If

        Dim OutputName As String = sender.SelectedItem.ToString()
        If OutputName.Contains("Output ") = False Then
            Return
        End If
        OutputName = OutputName.Replace("Output ", "")
        Dim output As UInt16 = Convert.ToUInt16(OutputName)

        ' ItemCheck runs before the check state changes, so a CurrentValue of Checked means the
        ' user is unchecking the channel and it is to be removed from its zone.
        Dim changeOff As Boolean = e.CurrentValue = CheckState.Checked
        Dim zone As UInt16


        If output < 1 Or output > neo.NeoConfig.zm.outputs.Length Then
            Return
        End If
        If zone < 1 Or zone > neo.NeoConfig.zm.zones.Length Then
            Return
        End If

        If changeOff Then
            'tak off channel from zone
            Me.neo.foSetRemoveChFromZone(output)
        Else
            'take on channel from zone
            Me.neo.foSetAddChToZone(zone, output)
        End If

        Me.need2UpdatePanel = True

    End Sub

    Private Sub btnAddZone_Click(sender As System.Object, e As System.EventArgs) Handles btnAddZone.Click
        If Not Iniciado Then
            Return
        End If

        If Automatico Then
            Return
        End If

        If neo Is Nothing Then
            Return
        End If

        If Not neo.Connected Then
            Return
        End If

        Dim zoneNum As UInt16
        Dim outputNum As UInt16

        If neo.NeoConfig.zm.zones Is Nothing Then
            zoneNum = 0
        Else
            zoneNum = neo.NeoConfig.zm.zones.Length
        End If

        If neo.NeoConfig.zm.outputs Is Nothing Then
            outputNum = 0
        Else
            outputNum = neo.NeoConfig.zm.outputs.Length
        End If

        ' The pending count is capped so existing plus queued zones stay below 1024 and below the
        ' number of outputs. For example, with eight outputs, six zones and one queued, the count
        ' rises to two, and the next click is ignored because 6 + 2 is not below 8.
        If zoneNum + Me.zonesToAdd < 1024 And zoneNum + Me.zonesToAdd < outputNum Then
            Me.zonesToAdd += 1
            ' This gives roughly 750 ms worth of ticks before Timer1_Tick sends the batch. For
            ' example, an Interval of 50 gives a countdown of 15.
            Me.zonesToAddTimeout = 750 / Me.Timer1.Interval
        End If
    End Sub


#End Region

End Class
