' Button, menu and grid handlers that turn operator actions on the zone manager view into calls on
' neo: removing zones, assigning output channels to a zone, factory reset, adding or removing
' Cobranet sources, broadcasting sources, and importing or exporting extra info files. Most
' handlers first check Iniciado, Automatico, that neo exists and that it is Connected, so nothing
' is sent before the form is ready or while the form is filling its own controls. Zone IDs are
' read from column 0 of the selected dgZonesBuilder rows. Output assignments live in the checkbox
' column 0 of dgOutputsBuilder, where row i stands for output channel i+1. Selecting a zone
' reloads those checkboxes from neo.NeoConfig.zm.outputs; editing them enables the confirm and
' undo buttons, which either send the new composition or reload it.
Partial Public Class formZoneManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the zone IDs of every selected row and refuses if the selection covers as many rows
    ''' as there are zones. Otherwise it asks for confirmation, listing the IDs in ascending order,
    ''' and deletes them all in one call.
    ''' </summary>
    Private Sub btnRemoveZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveZones.Click
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If neo.NeoConfig.zm.zones Is Nothing Then Exit Sub
        If dgZonesBuilder.RowCount <= 0 Then Exit Sub
        If dgZonesBuilder.Rows Is Nothing Then Exit Sub
        If dgZonesBuilder.SelectedRows Is Nothing Then Exit Sub
        If dgZonesBuilder.SelectedRows.Count <= 0 Then Exit Sub
        ' The array is sized to the selection. A row whose column 0 does not parse leaves its slot
        ' at 0, because TryParse writes zero on failure.
        Dim selectedIDs(dgZonesBuilder.SelectedRows.Count - 1) As UShort
        Dim i As UShort = 0I
        For Each row In dgZonesBuilder.SelectedRows
            UInt16.TryParse(row.Cells(0).Value, selectedIDs(i))
            i += 1I
        Next
        ' This compares counts, not IDs: with 4 zones, selecting 4 rows is refused, while
        ' selecting 3 proceeds.
        If selectedIDs.Length >= neo.NeoConfig.zm.zones.Length Then
            MessageBox.Show("Cant't remove all zones", "Action forbidden", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim text As String = "Zones "
            ' Builds a prompt such as "Zones 2, 5, 7 will be removed. Confirm?"; the separator is
            ' skipped after the last ID.
            For i = 0I To CUShort(selectedIDs.Length - 1I)
                Array.Sort(selectedIDs)
                text &= selectedIDs(i).ToString
                If i < selectedIDs.Length - 1I Then text &= ", "
            Next
            text &= " will be removed. Confirm?"
            If MessageBox.Show(text, "Zone remove", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                neo.foSetDeleteZone(selectedIDs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the full set of checked outputs for the single selected zone as 1-based channel
    ''' numbers, so checked rows 0 and 3 send {1, 4}. With no checked rows, an empty list is sent.
    ''' </summary>
    Private Sub btnConfirmAssignation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmAssignation.Click
        If Not Iniciado Then Exit Sub
        If dgZonesBuilder.SelectedRows.Count <> 1 Then Exit Sub
        Dim zoneID As UInt16
        If Not UInt16.TryParse(dgZonesBuilder.SelectedRows(0).Cells(0).Value, zoneID) Then Exit Sub
        Dim outList() As UInt16 = {}
        For i As Integer = 0 To dgOutputsBuilder.Rows.Count - 1
            If CBool(dgOutputsBuilder.Rows(i).Cells(0).Value) Then
                ' Grows the array by one element for each checked row and keeps the earlier
                ' entries.
                ReDim Preserve outList(outList.Length)
                outList(outList.Length - 1) = CUShort(i + 1I)
            End If
        Next
        neo.foSetZoneComposition(zoneID, outList)
        dgOutputsBuilder.ClearSelection()
    End Sub

    ''' <summary>
    ''' Discards pending checkbox edits by disabling both buttons and passing the selected zone ID
    ''' to UpdateOutputsAssignationDatagrid. With no selection, only the buttons are disabled.
    ''' </summary>
    Private Sub btnUndoChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoChanges.Click
        btnConfirmAssignation.Enabled = False
        btnUndoChanges.Enabled = False
        If dgZonesBuilder.SelectedRows.Count = 0 Then Exit Sub
        Dim selectedID As UInt16
        If UInt16.TryParse(dgZonesBuilder.SelectedRows(0).Cells(0).Value, selectedID) Then UpdateOutputsAssignationDatagrid(selectedID)
    End Sub

    Private Sub btnFactoryReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactoryReset.Click
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' Cancel sends nothing; only OK triggers the zone manager factory reset.
        If MessageBox.Show("You are about to restore all factory configurations on Zone Manager. Confirm?", "Zone Manager Factory Reset", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            neo.foSetZoneManagerFactoryReset()
        End If
    End Sub

    Private Sub btnClearCobranetSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCobranetSource.Click
        ' Under On Error Resume Next, a failing byte conversion or call is skipped without
        ' raising.
        On Error Resume Next
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If dgCobranetSources.Rows Is Nothing Then Exit Sub
        If dgCobranetSources.Rows.Count <= 0 Then Exit Sub
        If dgCobranetSources.SelectedRows Is Nothing Then Exit Sub
        If dgCobranetSources.SelectedRows.Count <= 0 Then Exit Sub
        ' Removes the source whose ID is in column 0 of the first selected row, converted to a
        ' byte.
        neo.foRemoveCobranetSource(CByte(dgCobranetSources.SelectedRows(0).Cells(0).Value), False)
    End Sub

    Private Sub btnAddCobranetSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCobranetSource.Click
        On Error Resume Next
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' Bundle, channel, name and description are passed straight from the input controls.
        neo.foAddCobranetSource(numCobranetSrcBundle.Value, numCobranetSrcChannel.Value, textCobranetSrcName.Text, textCobranetSrcDesc.Text, False)
    End Sub


    ''' <summary>
    ''' A shared handler for the bundle number, the eight source checkboxes and the enable combo.
    ''' Any one change rebuilds and resends the whole broadcast configuration.
    ''' </summary>
    Private Sub txSourcesOverCobranet_ConfigChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numTxCobranetBundle.ValueChanged, checkBroadcastSrc8.CheckedChanged, checkBroadcastSrc7.CheckedChanged, checkBroadcastSrc6.CheckedChanged, checkBroadcastSrc5.CheckedChanged, checkBroadcastSrc4.CheckedChanged, checkBroadcastSrc3.CheckedChanged, checkBroadcastSrc2.CheckedChanged, checkBroadcastSrc1.CheckedChanged, comboBroadcastEnable.SelectedIndexChanged
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        Dim enabled As Boolean
        Dim forcedMaster As Boolean
        Dim srcIDList() As Byte = {}
        Dim srcID As Integer = 0I
        ' Walks checkBroadcastSrcList indices 0 to 7 and records source IDs 1 to 8 for the boxes
        ' that are not checked. If only the boxes at indices 0 and 2 are unchecked, the list is
        ' {1, 3}.
        Do
            If Not checkBroadcastSrcList(srcID).Checked Then
                ReDim Preserve srcIDList(srcIDList.Length)
                srcIDList(srcIDList.Length - 1) = CByte(srcID + 1)
            End If
            srcID += 1I
        Loop While srcID <= 7I
        ' Combo index 1 means enabled with forced master and index 2 means enabled without it.
        ' Index 0, or any other index, disables broadcasting.
        If comboBroadcastEnable.SelectedIndex = 1I Then
            enabled = True
            forcedMaster = True
        ElseIf comboBroadcastEnable.SelectedIndex = 2I Then
            enabled = True
            forcedMaster = False
        Else
            enabled = False
            forcedMaster = False
        End If
        neo.foSetSourcesBroacast(enabled, forcedMaster, numTxCobranetBundle.Value, srcIDList)
    End Sub

    Private Sub rbNormalSources_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNormalSources.CheckedChanged
        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        ' The sources grid that is checked comes to the front, and the hidden-stats panel is shown
        ' only alongside dgHiddenSources.
        If rbNormalSources.Checked Then
            dgSources.BringToFront()
            PanelHiddenStats.Visible = False
        Else
            dgHiddenSources.BringToFront()
            PanelHiddenStats.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Maps each listed priority level to its display label, with "+" for the _PLUS variants. Any
    ''' value outside the listed ones returns "unknown".
    ''' </summary>
    Private Function GetPrioLevelText(ByVal prio As MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS) As String
        Dim t As String = "unknown"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.ZERO Then t = "ZERO"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.PA Then t = "PA"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.PA_PLUS Then t = "PA+"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.MSG Then t = "MSG"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.MSG_PLUS Then t = "MSG+"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.ACSI Then t = "ACSI"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.ACSI_PLUS Then t = "ACSI+"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.PTT Then t = "PTT"
        If prio = MELDAREL.Device.NEO240EN.ZM_SOURCE_PRIO_LEVELS.PTT_PLUS Then t = "PTT+"
        Return t
    End Function

    Private Sub dgZonesBuilder_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgZonesBuilder.SelectionChanged
        ' Any error jumps to L0, so Automatico is restored once it has been changed.
        On Error GoTo L0
        ' Exits before touching anything while tabs are updating or before the assignment cache
        ' exists.
        If updatingTabs Or (currentOutputsAssignation Is Nothing) Then Exit Sub
        Dim oldAutomatic As Boolean = Automatico
        Dim i As UShort
        Dim currOutputs As UShort = 0US
        ' Automatico is set while the grid is filled, so handlers that check it, such as the
        ' broadcast one, ignore these programmatic changes.
        Automatico = True
        GroupOutputAssignation.Enabled = dgZonesBuilder.SelectedRows.Count = 1I
        ' Clears the cached per-output flags. Later reads of currentOutputsAssignation then
        ' reflect only the zone selected now.
        For i = 0I To CUShort(currentOutputsAssignation.Length - 1I)
            currentOutputsAssignation(i) = False
        Next
        ListAssignedOutputs.Items.Clear()
        UpdateOutputsAssignationDatagrid(0)
        Dim selectedID As UInt16
        If (dgZonesBuilder.SelectedRows.Count = 1I) And (neo.NeoConfig.zm.outputs IsNot Nothing) Then
            ListAssignedOutputs.Items.Clear()
            If UInt16.TryParse(dgZonesBuilder.SelectedRows(0).Cells(0).Value, selectedID) Then
                For i = 0I To CUShort(neo.NeoConfig.zm.outputs.Length - 1I)
                    If neo.NeoConfig.zm.outputs(i).zone = selectedID Then
                        ListAssignedOutputs.Items.Add("OutCh " & (i + 1I).ToString)
                        ' Output index i maps to grid row i and to the label "OutCh i+1", so
                        ' output 0 belonging to the selected zone shows as OutCh 1 and is checked.
                        dgOutputsBuilder.Rows(i).Cells(0).Value = True
                        currentOutputsAssignation(i) = True
                        currOutputs += 1US
                    End If
                Next
                If currOutputs = 0US Then
                    ListAssignedOutputs.Items.Add("< no channels >")
                End If
            End If
            UpdateOutputsAssignationDatagrid(selectedID)
            ' Ensures one output row is selected so the select and deselect menu items have a
            ' target.
            If dgOutputsBuilder.SelectedRows.Count <= 0 Then
                If dgOutputsBuilder.Rows IsNot Nothing Then
                    If dgOutputsBuilder.Rows.Count > 0I Then
                        dgOutputsBuilder.Rows(0).Selected = True
                    End If
                End If
            End If
        Else
            dgOutputsBuilder.ClearSelection()
        End If
        ' A fresh selection has no pending edits, so confirm and undo start disabled.
        btnConfirmAssignation.Enabled = False
        btnUndoChanges.Enabled = False
L0:     Automatico = oldAutomatic
    End Sub

    Private Sub dgOutputsBuilder_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOutputsBuilder.CellContentClick
        ' Only a click in the checkbox column counts as an edit; it enables confirm and undo and
        ' selects the clicked row.
        If e.ColumnIndex = 0I Then
            btnConfirmAssignation.Enabled = True
            btnUndoChanges.Enabled = True
            dgOutputsBuilder.Rows(e.RowIndex).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Shared by the Select and Deselect items. The target value is True only when the sender is
    ''' SelectToolStripMenuItem. Selected rows whose checkbox already matches are left alone; any
    ''' change marks edits as pending.
    ''' </summary>
    Private Sub SelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolStripMenuItem.Click, DeselectToolStripMenuItem.Click
        If dgOutputsBuilder.Rows Is Nothing Then Exit Sub
        If dgOutputsBuilder.Rows.Count <= 0 Then Exit Sub
        For Each row In dgOutputsBuilder.SelectedRows
            If row.Cells(0).Value <> sender.Equals(SelectToolStripMenuItem) Then
                btnConfirmAssignation.Enabled = True
                btnUndoChanges.Enabled = True
                row.Cells(0).Value = sender.Equals(SelectToolStripMenuItem)
            End If
        Next
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        If dgOutputsBuilder.RowCount <= 0 Then Exit Sub
        ' This selects rows, not checkboxes, and the Select or Deselect items then act on that row
        ' selection.
        dgOutputsBuilder.SelectAll()
    End Sub

    Private Sub SelectNoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectNoneToolStripMenuItem.Click
        If dgOutputsBuilder.RowCount <= 0 Then Exit Sub
        dgOutputsBuilder.ClearSelection()
    End Sub

    Private Sub btnImportExtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExtraInfo.Click
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' The file picker starts in neo.NEOLDAWorkingPath and shows only .txt files; Cancel
        ' imports nothing.
        Dim sfd As New OpenFileDialog
        sfd.Filter = "Text Files | *.txt"
        sfd.InitialDirectory = neo.NEOLDAWorkingPath
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            neo.foImportZoneManagerExtraInfo(sfd.FileName)
        End If
    End Sub

    Private Sub btnExportExtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExtraInfo.Click
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Text Files | *.txt"
        sfd.InitialDirectory = neo.NEOLDAWorkingPath
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Writes the current neo.NeoConfig.zm to the chosen file.
            neo.foEncodeZoneManagerExtraInfo(neo.NeoConfig.zm, sfd.FileName)
        End If
    End Sub
End Class
