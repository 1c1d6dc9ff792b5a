' Refreshes the zone manager form's grids, lists and checkboxes from the configuration held in
' neo.NeoConfig.zm, and sets up the builder tab that assigns outputs to zones. The data_On_Date
' event only sets need2UpdatePanel. UpdatePanel then runs the sources, outputs, zones, broadcast
' and builder refreshes in that order, with Automatico held True for the whole pass. Each grid
' refresh saves the selected cell, rebuilds the rows and reselects that cell if it still exists.
' UpdateBuilderTab resizes currentOutputsAssignation to one entry per output and then runs
' dgZonesBuilder_SelectionChanged, which UpdateOutputsAssignationDatagrid depends on for its index
' alignment.
Imports MELDAREL.AEC
Imports System.Math
Imports NEOAPP.Audio_Devices
Imports MELDAREL.Device

Partial Public Class formZoneManager
    Inherits System.Windows.Forms.Form

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens 20 pixels right of and 40 pixels below parentLoc.
        Location = Point.Add(parentLoc, New Size(20, 40))
        BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close() : Exit Sub
    End Sub

    Private Sub NeoOnDate() Handles neo.data_On_Date
        ' Only raises the flag; the grids are rebuilt by UpdatePanel, which clears it after a
        ' complete pass.
        need2UpdatePanel = True
    End Sub


    Private Sub UpdateSourcesOnPanel()
        ' The selected cell is saved before the grids are cleared so it can be selected again at
        ' the end; with no selection it defaults to the top-left cell.
        Dim ssrc_x As Integer = 0
        Dim ssrc_y As Integer = 0

        If dgSources.SelectedCells IsNot Nothing Then
            If dgSources.SelectedCells.Count > 0 Then
                ssrc_y = dgSources.SelectedCells(0).RowIndex
                ssrc_x = dgSources.SelectedCells(0).ColumnIndex
            End If
        End If

        dgSources.Rows.Clear()
        dgHiddenSources.Rows.Clear()

        If neo.NeoConfig.zm.sources IsNot Nothing Then
            If neo.NeoConfig.zm.sources.Length > 0 Then
                For Each c_src In neo.NeoConfig.zm.sources
                    dgSources.Rows.Add(c_src.id, c_src.gain, c_src.mute, c_src.enhancer, c_src.equalizer, c_src.eventId, c_src.name, c_src.desc)
                Next
            End If
        End If

        ' Rows added past this boundary come from sources_cn, and the colouring loop below starts
        ' here.
        Dim sourcesCount As Short = dgSources.Rows.Count


        Dim hiddenSrc As Integer
        Dim cnIdx As Integer = 0
        Dim hiddensourcesCount As UShort = 0
        Dim hiddensourcesActive As UShort = 0


        If neo.NeoConfig.zm.sources_cn IsNot Nothing Then
            If neo.NeoConfig.zm.sources_cn.Length > 0 Then
                For Each c_src As MELDAREL.Device.NEO240EN.sT_SOURCE_CN_STATUS In neo.NeoConfig.zm.sources_cn
                    ' For example, sources_cn ids 3, 120 and 5 put 120 in the hidden grid and
                    ' append rows for 3 and 5 to dgSources.
                    If c_src.id >= 100 Then ''hidden cobranet source
                        dgHiddenSources.Rows.Add(c_src.id, c_src.simeId, c_src.gain, c_src.mute, c_src.permanent, GetPrioLevelText(c_src.prioLevel), c_src.cn_bundle, c_src.cn_channel)
                        hiddensourcesCount += 1
                        ' A hidden source counts as active only when its bundle is nonzero.
                        If c_src.cn_bundle > 0 Then hiddensourcesActive += 1
                    Else
                        dgSources.Rows.Add(c_src.id, c_src.gain, c_src.mute, False, False, c_src.eventId, c_src.name, c_src.desc)
                    End If
                Next
            End If
            LabelHiddenSrcTotal.Text = "Hidden sources count = " & hiddensourcesCount.ToString
            LabelHiddenSrcActive.Text = "Hidden sources active = " & hiddensourcesActive.ToString
            ' Each row appended after sourcesCount is paired, in order, with the next sources_cn entry
            ' below id 100. Violet marks hidden, red marks linked and blue marks the rest. Enhancer and
            ' equalizer (cells 3 and 4) were added as False for these rows, so they are greyed and
            ' made read-only.
            For hiddenSrc = sourcesCount To dgSources.Rows.Count - 1
                ' Skips hidden entries so cnIdx stays paired with the row. In the example, the row
                ' for id 3 uses index 0, then index 1 (id 120) is skipped to reach index 2 (id 5).
                While neo.NeoConfig.zm.sources_cn(cnIdx).id >= 100
                    cnIdx += 1
                End While
                If neo.NeoConfig.zm.sources_cn(cnIdx).hidden Then
                    dgSources.Rows(hiddenSrc).Cells(0).Style.ForeColor = Color.DarkViolet
                Else
                    If neo.NeoConfig.zm.sources_cn(cnIdx).linked Then
                        dgSources.Rows(hiddenSrc).Cells(0).Style.ForeColor = Color.Red
                    Else
                        dgSources.Rows(hiddenSrc).Cells(0).Style.ForeColor = Color.Blue
                    End If
                End If
                dgSources.Rows(hiddenSrc).Cells(3).Style.BackColor = Color.LightGray
                dgSources.Rows(hiddenSrc).Cells(4).Style.BackColor = Color.LightGray
                dgSources.Rows(hiddenSrc).Cells(3).ReadOnly = True
                dgSources.Rows(hiddenSrc).Cells(4).ReadOnly = True
                ' Moves past the entry just used so the next row looks from the following entry.
                cnIdx += 1

            Next
        End If
        ' The saved cell is reselected only if that column and row still exist after the rebuild.
        If (dgSources.ColumnCount > ssrc_x) And (dgSources.RowCount > ssrc_y) Then
            dgSources.Rows(ssrc_y).Cells(ssrc_x).Selected = True
        End If

        Dim cobranetSourcesCount As UShort = 0
        dgCobranetSources.Rows.Clear()
        If neo.NeoConfig.zm.sources_cn IsNot Nothing Then
            If neo.NeoConfig.zm.sources_cn.Length > 0 Then
                For Each c_src In neo.NeoConfig.zm.sources_cn

                    ' Only ids 1 to 99 are listed and counted; id 0 and hidden ids of 100 or more
                    ' are left out.
                    If c_src.id < 100 And c_src.id > 0 Then     ''only cobranet valid sources included
                        dgCobranetSources.Rows.Add(c_src.id, c_src.cn_bundle, c_src.cn_channel, c_src.name)
                        cobranetSourcesCount += 1
                    End If
                Next
            End If

        End If
        ' Adding is disabled once 56 sources are listed, and Clear needs at least one.
        btnAddCobranetSource.Enabled = cobranetSourcesCount < 56
        btnClearCobranetSource.Enabled = cobranetSourcesCount > 0
        labelCnSourcesCount.Text = "Count = " & cobranetSourcesCount.ToString
    End Sub

    Private Sub UpdateOutputsOnPanel()
        Dim outputs_x As Integer = 0
        Dim outputs_y As Integer = 0
        Dim outputsListIndex As Integer = 0

        If Not IsNothing(dgOutputs.SelectedCells) Then
            If dgOutputs.SelectedCells.Count > 0 Then
                outputs_y = dgOutputs.SelectedCells(0).RowIndex
                outputs_x = dgOutputs.SelectedCells(0).ColumnIndex
            End If
        End If

        ' The list selection is saved as well and restored at the end if it is still in range.
        If Me.listOutputs.SelectedIndex >= 0 Then outputsListIndex = Me.listOutputs.SelectedIndex

        dgOutputs.Rows.Clear()
        listOutputs.Items.Clear()
        listBackups.Items.Clear()
        listBackups.Items.Add("<none>")

        If neo.NeoConfig.zm.outputs IsNot Nothing Then

            ' The count shows the full array length, including outputs left out of the lists
            ' below.
            labelCountPanelOutputs.Text = "Count = " & neo.NeoConfig.zm.outputs.Length.ToString

            If neo.NeoConfig.zm.outputs.Length > 0 Then
                For Each c_out As MELDAREL.Device.NEO240EN.sT_OUTPUT_STATUS In neo.NeoConfig.zm.outputs
                    dgOutputs.Rows.Add(c_out.id, c_out.zone, c_out.source, c_out.localGain, c_out.zoneGain, c_out.gain, c_out.mute, c_out.loudness, c_out.equalizer, c_out.emgActive, c_out.fltActive, c_out.isBackupCh, c_out.swicthedToBkp, c_out.bkpChannel, c_out.errorBkpSwitch, c_out.name, c_out.desc)
                    ' Every output gets a grid row, but only ids up to deviceInfo.outputsCount
                    ' reach the lists. With outputsCount 8, output 9 appears in the grid only.
                    If c_out.id > neo.NeoConfig.deviceInfo.outputsCount Then Continue For
                    listOutputs.Items.Add("Output " & c_out.id.ToString)
                    If c_out.isBackupCh Then
                        listBackups.Items.Add("Backup Ch. " & c_out.id.ToString)
                    End If
                Next
            End If

        Else
            labelCountPanelOutputs.Text = "Count = 0"
        End If
        If (dgOutputs.ColumnCount > outputs_x) And (dgOutputs.RowCount > outputs_y) Then
            dgOutputs.Rows(outputs_y).Cells(outputs_x).Selected = True
        End If
        If Me.listOutputs.Items.Count > outputsListIndex Then Me.listOutputs.SelectedIndex = outputsListIndex
    End Sub

    Private Sub UpdateZonesOnPanel()
        Dim currentZonesCount As UShort

        Dim zones_x As Integer = 0
        Dim zones_y As Integer = 0

        ' The count comes from foGetZonesCount, not from the length of the zones array.
        neo.foGetZonesCount(currentZonesCount)

        labelCountPanelZones.Text = "Count = " & currentZonesCount.ToString

        Dim currentZoneSource As String

        If Not IsNothing(dgZones.SelectedCells) Then
            If dgZones.SelectedCells.Count > 0 Then
                zones_y = dgZones.SelectedCells(0).RowIndex
                zones_x = dgZones.SelectedCells(0).ColumnIndex
            End If
        End If

        ' Rows are recreated only when the count changes; otherwise the existing rows are
        ' overwritten in place.
        If currentZonesCount <> dgZones.RowCount Then
            dgZones.Rows.Clear()
            If currentZonesCount > 0 Then
                dgZones.Rows.Add(currentZonesCount)
            End If
        End If

        If currentZonesCount > 0 Then

            ' Each zone is written to row id - 1, so zone ids must run from 1 to the count. Zone 3
            ' fills row index 2.
            For Each c_zone In neo.NeoConfig.zm.zones
                currentZoneSource = c_zone.source.ToString

                ' With etxFwVer of 121 or more and a differing effective source, source 2 with
                ' effective source 5 shows "2 (5)" and is drawn blue.
                If c_zone.source <> c_zone.effectiveSource And neo.NeoConfig.deviceInfo.etxFwVer >= 121 Then
                    currentZoneSource &= " (" & c_zone.effectiveSource.ToString & ")"

                End If

                dgZones.Rows(c_zone.id - 1).SetValues(c_zone.id, c_zone.size, currentZoneSource, c_zone.gain, c_zone.mute, c_zone.disarmed, c_zone.pttRouted, c_zone.emgActive, c_zone.fltActive, c_zone.acsiSource, c_zone.eventId, c_zone.name, c_zone.desc)
                If c_zone.source <> c_zone.effectiveSource And neo.NeoConfig.deviceInfo.etxFwVer >= 121 Then
                    dgZones.Rows(c_zone.id - 1).Cells(2).Style.ForeColor = Color.Blue
                Else
                    dgZones.Rows(c_zone.id - 1).Cells(2).Style.ForeColor = Color.Black
                End If
            Next
        End If
        If (dgZones.ColumnCount > zones_x) And (dgZones.RowCount > zones_y) Then
            dgZones.Rows(zones_y).Cells(zones_x).Selected = True
        End If
    End Sub

    Private Sub UpdateSourcesBroadcastOnPanel()
        Dim i As Integer

        ' Index 1 means enabled and dinamic, index 2 means enabled only, and index 0 means
        ' disabled.
        comboBroadcastEnable.SelectedIndex = If(neo.NeoConfig.zm.cnBroadcast.enable And neo.NeoConfig.zm.cnBroadcast.dinamic, 1, If(neo.NeoConfig.zm.cnBroadcast.enable, 2, 0))
        numTxCobranetBundle.Value = neo.NeoConfig.zm.cnBroadcast.bundle
        ' No list of disabled sources means all eight sources are checked.
        If neo.NeoConfig.zm.cnBroadcast.disabledSources Is Nothing Then
            For i = 0 To 7
                checkBroadcastSrcList(i).Checked = True
            Next
        Else
            For i = 0 To 7
                ' Checkbox i stands for source number i + 1 and is checked unless that number is
                ' in disabledSources.
                checkBroadcastSrcList(i).Checked = Not neo.NeoConfig.zm.cnBroadcast.disabledSources.Contains(CByte(i + 1))
            Next
        End If

    End Sub
#Region "BUILDER PANEL"
    Private Sub UpdateBuilderTab()
        ' Any runtime error jumps to fin, which still clears updatingTabs.
        On Error GoTo fin

        If IsNothing(neo) Then Exit Sub
        If Not neo.Connected Then Exit Sub
        updatingTabs = True
        Dim i As UShort
        Dim outputsCount As UShort
        Dim zonesCount As UShort
        If IsNothing(neo.NeoConfig.zm.zones) Then zonesCount = 0 Else zonesCount = neo.NeoConfig.zm.zones.Length
        labelZonesCount.Text = "Zones count = " & zonesCount.ToString
        ' The grid is grown or trimmed to the zone count instead of being cleared, so existing
        ' rows are reused.
        If dgZonesBuilder.RowCount <> zonesCount Then
            If dgZonesBuilder.RowCount < zonesCount Then
                dgZonesBuilder.Rows.Add(zonesCount - dgZonesBuilder.RowCount)
            Else
                While dgZonesBuilder.RowCount > zonesCount
                    dgZonesBuilder.Rows.RemoveAt(dgZonesBuilder.RowCount - 1)
                End While
            End If
        End If
        If zonesCount > 0 Then
            For i = 0 To zonesCount - 1
                dgZonesBuilder.Rows(i).Cells(0).Value = neo.NeoConfig.zm.zones(i).id
                dgZonesBuilder.Rows(i).Cells(1).Value = neo.NeoConfig.zm.zones(i).size
                dgZonesBuilder.Rows(i).Cells(2).Value = neo.NeoConfig.zm.zones(i).name
            Next
        End If

        If IsNothing(neo.NeoConfig.zm.outputs) Then outputsCount = 0 Else outputsCount = neo.NeoConfig.zm.outputs.Length
        labelOutputsCount.Text = "Outputs count = " & outputsCount.ToString
        If dgOutputsBuilder.RowCount <> outputsCount Then
            If dgOutputsBuilder.RowCount < outputsCount Then
                dgOutputsBuilder.Rows.Add(outputsCount - dgOutputsBuilder.RowCount)
            Else
                While dgOutputsBuilder.RowCount > outputsCount
                    dgOutputsBuilder.Rows.RemoveAt(dgOutputsBuilder.RowCount - 1)
                End While
            End If
        End If

        If outputsCount > 0 Then
            For i = 0 To outputsCount - 1
                ' Column 0 holds the assignment checkbox, which UpdateOutputsAssignationDatagrid
                ' fills.
                dgOutputsBuilder.Rows(i).Cells(1).Value = neo.NeoConfig.zm.outputs(i).id
                dgOutputsBuilder.Rows(i).Cells(2).Value = neo.NeoConfig.zm.outputs(i).name
            Next
        End If

        ' Gives one entry per output and keeps the existing values. With zero outputs the upper
        ' bound is -1, which leaves an empty array.
        ReDim Preserve currentOutputsAssignation(outputsCount - 1)
        updatingTabs = False
        ' updatingTabs is cleared before this call, and the handler is invoked with Nothing for
        ' sender and e.
        dgZonesBuilder_SelectionChanged(Nothing, Nothing)

fin: updatingTabs = False
    End Sub

#End Region

    Private Sub UpdatePanel()
        ' Static flag that persists across calls and blocks a nested UpdatePanel while a refresh
        ' is in progress.
        Static cv As Boolean = False
        ' Returns without refreshing, and leaves need2UpdatePanel unchanged, unless the form is
        ' started and neo is connected and OnDate.
        If Not Iniciado Then Exit Sub
        If IsNothing(neo) Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If Not neo.OnDate Then Exit Sub

        If cv Then Exit Sub
        cv = True
        Try

            ' Automatico stays True for the whole refresh and is reset in Finally even if a
            ' refresh throws.
            Automatico = True


            UpdateSourcesOnPanel()
            UpdateOutputsOnPanel()
            UpdateZonesOnPanel()

            UpdateSourcesBroadcastOnPanel()

            UpdateBuilderTab()

            AddMessage("Data Updated")
            ' The flag is cleared only after all five refreshes finish without an exception.
            need2UpdatePanel = False
        Finally
            Automatico = False
            cv = False
        End Try

    End Sub



    ''' <summary>
    ''' Colours row i by the zone of output i compared with zoneId, so the rows, outputs and
    ''' currentOutputsAssignation must share indices, as UpdateBuilderTab arranges. A zoneId of 0
    ''' unchecks every row and greys it.
    ''' </summary>
    Private Sub UpdateOutputsAssignationDatagrid(ByVal zoneId As UShort)
        Dim i As Integer
        If IsNothing(currentOutputsAssignation) Then Exit Sub
        If IsNothing(dgOutputsBuilder.Rows) Then Exit Sub
        If IsNothing(neo.NeoConfig.zm.outputs) Then Exit Sub

        For i = 0 To currentOutputsAssignation.Length - 1

            If zoneId = 0 Then      'Disable selection and fill grid in all cases
                dgOutputsBuilder.Rows(i).Cells(0).Value = False
                dgOutputsBuilder.Rows(i).Cells(1).Style.ForeColor = Color.DarkGray
                dgOutputsBuilder.Rows(i).Cells(2).Style.ForeColor = Color.DarkGray
                Continue For
            Else
                dgOutputsBuilder.Rows(i).Cells(0).Value = currentOutputsAssignation(i)
            End If

            ' Black means the output is already in this zone, green means it is unassigned (zone
            ' 0) and red means it belongs to another zone. With zoneId 2, an output in zone 5 is
            ' red.
            If neo.NeoConfig.zm.outputs(i).zone = zoneId Then
                dgOutputsBuilder.Rows(i).Cells(1).Style.ForeColor = Color.Black
                dgOutputsBuilder.Rows(i).Cells(2).Style.ForeColor = Color.Black
            Else
                If neo.NeoConfig.zm.outputs(i).zone = 0 Then
                    dgOutputsBuilder.Rows(i).Cells(1).Style.ForeColor = Color.Green
                    dgOutputsBuilder.Rows(i).Cells(2).Style.ForeColor = Color.Green
                Else
                    dgOutputsBuilder.Rows(i).Cells(1).Style.ForeColor = Color.Red
                    dgOutputsBuilder.Rows(i).Cells(2).Style.ForeColor = Color.Red

                End If
            End If
        Next

    End Sub



End Class
