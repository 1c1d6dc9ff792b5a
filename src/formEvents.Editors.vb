' Keeps this form's grids and lists in step with the device's installed actions and events
' (neo.NeoConfig.events), and switches the editor panels as the user picks action types,
' destinations, trigger types and date, time and return options. UpdateActionsOnPanel and
' UpdateEventsOnPanel first make the grid row count match the installed arrays, then write each
' row by position. Most editors stack panels in one place and show one by calling BringToFront, so
' the last panel brought forward in a handler is the one the user sees. The device's event-manager
' notification only sets needToUpdatePanel and touches no controls.
#Region "Imports"

Imports System.IO.File
Imports System.Text.RegularExpressions.Regex
Imports System.Math
Imports System.Convert
Imports System.Text.Encoding
Imports MELDAREL.Device
Imports MELDAREL.Device.NEO240EN
Imports System.Windows

#End Region

Partial Public Class formEvents
    Inherits System.Windows.Forms.Form

    Private Sub UpdateActionsOnPanel()

        Dim j As Integer
        Dim rowIndex As UShort
        Dim ac As NEO240EN.sT_ACTION
        Dim actionDescription As Object

        ' Saves the current selection before the list is cleared so it can be restored at the end;
        ' with nothing selected (-1) it falls back to the first item.
        Dim i As Integer = cbAAvailable.SelectedIndex
        If i < 0 Then i = 0

        cbAAvailable.Items.Clear()
        lbOtherActions.Items.Clear()
        lbOtherActions.ClearSelected()

        ' The combo box and lbOtherActions are already empty at this point, so with no installed
        ' actions all three views end up empty.
        If neo.NeoConfig.events.aInstalled Is Nothing Then

            datagridActions.Rows.Clear()

            Exit Sub

        End If

        ' Combo entries are numbered by position from 01, not by ac.id, so the third installed
        ' action always shows as "03: <name>".
        For j = 1 To neo.NeoConfig.events.aInstalled.Count

            cbAAvailable.Items.Add(j.ToString("00") & ": " & neo.NeoConfig.events.aInstalled(j - 1).name)

        Next j

        ' SetValues below writes rows by index, so the grid must hold exactly one row per action.
        ' Example: 3 rows and 5 actions adds 2 rows; 7 rows and 5 actions clears the grid and adds
        ' 5, so no stale rows remain at the bottom.
        If datagridActions.RowCount < neo.NeoConfig.events.aInstalled.Length Then

            datagridActions.Rows.Add(neo.NeoConfig.events.aInstalled.Length - datagridActions.RowCount)

        ElseIf datagridActions.RowCount > neo.NeoConfig.events.aInstalled.Length Then

            datagridActions.Rows.Clear()

            datagridActions.Rows.Add(neo.NeoConfig.events.aInstalled.Length)

        End If

        rowIndex = 0

        For Each ac In neo.NeoConfig.events.aInstalled

            ' fDecodeAction returns an Object and its info member is read late-bound; a Nothing
            ' result puts "<no data>" in the description column instead.
            actionDescription = fDecodeAction(ac)

            If actionDescription Is Nothing Then

                ' Values go in grid column order: two-digit id, in-use flag, the literal "..."
                ' text, name, description, decoded info.
                datagridActions.Rows.Item(rowIndex).SetValues(ac.id.ToString("00"), ac.in_use, "...", ac.name, ac.desc, "<no data>")

            Else

                datagridActions.Rows.Item(rowIndex).SetValues(ac.id.ToString("00"), ac.in_use, "...", ac.name, ac.desc, actionDescription.info)

            End If

            ' lbOtherActions gets one "Action <id>" entry per installed action, in the same order
            ' as the grid rows.
            lbOtherActions.Items.Add("Action " & ac.id.ToString)

            rowIndex = rowIndex + 1

        Next ac

        ' If the list has shrunk so the saved index is past the end, the first item is selected.
        ' An empty list gets no selection.
        If i >= cbAAvailable.Items.Count Then i = 0
        If cbAAvailable.Items.Count > 0 Then cbAAvailable.SelectedIndex = i

    End Sub

    Private Sub UpdateEventsOnPanel()

        Dim actionNumbers As String
        Dim e As sT_EVENT
        Dim i As UShort
        Dim timeString As String
        Dim eventReturn As String = "Unknown"
        Dim eventType As String = "Unknown"
        Dim eventRep, eventUndoChanges, eventEvacSequence, rememberTrig, eventEn As String
        Dim ac As Byte

        actionNumbers = ""
        eventRep = ""
        eventUndoChanges = ""
        eventEvacSequence = ""
        eventEn = ""
        rememberTrig = ""

        ' Both the Nothing case and the empty case return before
        ' UpdateConditionsAndEventsInTriggersList at the end, so the trigger list is refreshed
        ' only when at least one event exists.
        If neo.NeoConfig.events.eInstalled Is Nothing Then

            datagridEvents.Rows.Clear()

            Exit Sub

        End If

        If neo.NeoConfig.events.eInstalled.Count = 0 Then

            datagridEvents.Rows.Clear()

            Exit Sub

        End If

        ' Same resize rule as the actions grid: add missing rows, or clear and rebuild when there
        ' are too many, because rows are written by index.
        If datagridEvents.RowCount < neo.NeoConfig.events.eInstalled.Count Then

            datagridEvents.Rows.Add(neo.NeoConfig.events.eInstalled.Count - datagridEvents.RowCount)

        ElseIf datagridEvents.RowCount > neo.NeoConfig.events.eInstalled.Count Then

            datagridEvents.Rows.Clear()

            datagridEvents.Rows.Add(neo.NeoConfig.events.eInstalled.Count)

        End If

        i = 0

        For Each e In neo.NeoConfig.events.eInstalled

            ' Reset for each event so an unmapped ret value shows "Unknown" rather than the
            ' previous event's label. Codes 1, 2 and 3 are the only ones mapped.
            eventReturn = "Unknown"
            If e.ret = 1 Then eventReturn = "Single"
            If e.ret = 2 Then eventReturn = "In-out"
            If e.ret = 3 Then eventReturn = "Action"

            If e.partialEvent Then

                eventType = "Partial"

            Else

                eventType = "Full"

            End If

            If e.undoChanges Then

                eventUndoChanges = "Yes"

            Else

                eventUndoChanges = "No"

            End If

            If e.evacSequence Then

                eventEvacSequence = "Yes"

            Else

                eventEvacSequence = "No"

            End If

            If e.rememberTrig Then

                rememberTrig = "Yes"

            Else

                rememberTrig = "No"

            End If

            ' A repetition count of 0 is shown as "Loop"; any other value is shown as the number.
            If e.repetitions = 0 Then eventRep = "Loop" Else eventRep = e.repetitions.ToString

            If e.enabled Then

                eventEn = "Yes"

            Else

                eventEn = "No"

            End If

            ' Cleared for each event. Each action byte gets two digits and two trailing spaces, so
            ' actions {3, 12} produce "03  12  ".
            actionNumbers = ""

            For Each ac In e.actions

                actionNumbers = actionNumbers & (ac.ToString("00") & "  ")

            Next

            ' The timeout is shown as mm:ss, e.g. to_min 5 and to_sec 7 give "05:07".
            timeString = e.to_min.ToString("00") & ":" & e.to_sec.ToString("00")

            ' The argument order must match the grid's column order, because SetValues fills the
            ' cells by position.
            datagridEvents.Rows.Item(i).SetValues(e.id, e.uiid, e.in_use, eventEn, e.prio, e.cond_in,
                                               e.cond_out, actionNumbers, eventType, eventReturn,
                                               eventRep, eventUndoChanges, rememberTrig, eventEvacSequence, timeString, e.name, e.desc, e.lastExecution.ToString)

            i = i + 1

        Next

        UpdateConditionsAndEventsInTriggersList()

    End Sub

#Region "ACTIONS"

    ''' <summary>
    ''' The list position picks the action kind. Each case brings one operand panel (Op1) and one
    ''' destination panel (Op2) to the front, and sets which destination radio buttons are offered.
    ''' </summary>
    Private Sub lbAAvailable_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbAAvailable.SelectedIndexChanged

        If lbAAvailable.SelectedIndex < 0 Then Exit Sub

        Select Case lbAAvailable.SelectedIndex

            Case 0

                PanelOp1Source.BringToFront()
                PanelOp2Dest.BringToFront()

                rbOp2Zone.Visible = True
                rbOp2Source.Visible = False
                rbOp2GPIO.Visible = False
                ' Setting a radio button to checked raises CheckedChanged when its state changes,
                ' and that handler rebuilds lbOp2Index for the new destination kind.
                rbOp2Zone.Checked = True
                rbOp2Override.Visible = False

                ' Makes sure a source is always selected for this action kind.
                If lbOp1Source.SelectedIndex < 0 Then lbOp1Source.SelectedIndex = 0

            Case 1, 2

                PanelOp1Volume.BringToFront()
                PanelOp2Dest.BringToFront()

                rbOp2Zone.Visible = True
                rbOp2Source.Visible = True
                rbOp2GPIO.Visible = False
                rbOp2Zone.Checked = True
                rbOp2Override.Visible = False

            Case 3

                PanelOp1Boolean.BringToFront()
                PanelOp2Dest.BringToFront()

                rbOp2Zone.Visible = True
                rbOp2Zone.Checked = True
                rbOp2Source.Visible = True
                rbOp2GPIO.Visible = False
                rbOp2Override.Visible = False

            Case 4

                PanelOp1Command.BringToFront()
                PanelOp2Command.BringToFront()

                rbCommandAscii.Checked = True

                ' Cases 4 and 5 share the command panels. They differ only in whether the UDP
                ' parameters panel or the RS485 port panel is shown.
                PanelRS485_port.Visible = False
                PanelUDP_Params.Visible = True
                PanelUDP_Params.BringToFront()

            Case 5

                PanelOp1Command.BringToFront()
                PanelOp2Command.BringToFront()

                rbCommandAscii.Checked = True

                PanelUDP_Params.Visible = False
                PanelRS485_port.Visible = True
                PanelRS485_port.BringToFront()
            Case 6
                PanelOp1Boolean.BringToFront()
                PanelOp2Dest.BringToFront()

                ' For this kind only the GPIO and override destinations are offered, and zone and
                ' source are hidden.
                rbOp2Zone.Visible = False
                rbOp2Source.Visible = False
                rbOp2GPIO.Visible = True
                rbOp2Override.Visible = True

                rbOp2GPIO.Checked = True
                rbOp2Override.Checked = True

            Case 7

                PanelOp1PlayMsg.BringToFront()
                PanelOp2None.BringToFront()

            Case 8

                panelOp1Delay.BringToFront()
                PanelOp2None.BringToFront()

            Case 9

                PanelOp1None.BringToFront()
                PanelOp2None.BringToFront()

            Case 10

                ' Shows the other-actions panel, backed by lbOtherActions, which
                ' UpdateActionsOnPanel fills.
                PanelOp1OtherActions.BringToFront()
                PanelOp2None.BringToFront()

            Case 11
                PanelOp1None.BringToFront()
                PanelOp2None.BringToFront()

            Case 12
                PanelOp1None.BringToFront()
                PanelOp2None.BringToFront()

        End Select

        ' Clears the destination selection so an index picked for the previous action kind does
        ' not carry over.
        lbOp2Index.ClearSelected()

    End Sub

    ''' <summary>
    ''' One handler serves all four destination radio buttons. Switching between them raises
    ''' CheckedChanged on both the button being cleared and the one being set.
    ''' </summary>
    Private Sub rbOp2Zone_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbOp2Zone.CheckedChanged, rbOp2Source.CheckedChanged, rbOp2GPIO.CheckedChanged, rbOp2Override.CheckedChanged

        Dim i As Integer
        Dim st_cn As NEO240EN.sT_SOURCE_CN_STATUS
        Dim st_zn As NEO240EN.sT_ZONE_STATUS
        ' Static, so the flag keeps its value across calls. While it is True, any nested call made
        ' during the refill returns at once instead of rebuilding the list again.
        Static res As Boolean = False

        If neo Is Nothing Then

            Exit Sub

        End If

        If res Then

            Exit Sub

        End If

        res = True

        lbOp2Index.Items.Clear()

        If rbOp2Source.Checked Then

            ' Source destinations are listed as "All", 1 to 5, "MSG", then the id of each
            ' configured source below 100.
            lbOp2Index.Items.Add("All")

            For i = 1 To 5

                lbOp2Index.Items.Add(i.ToString)

            Next

            lbOp2Index.Items.Add("MSG")

            If Not neo.NeoConfig.zm.sources_cn Is Nothing Then

                For Each st_cn In neo.NeoConfig.zm.sources_cn

                    If st_cn.id < 100 Then   '' Directly exclude extended cables. In the future it would be interesting to ask it onDate

                        lbOp2Index.Items.Add(st_cn.id.ToString)

                    End If

                Next

            End If

        ElseIf rbOp2Zone.Checked Then

            lbOp2Index.Items.Add("All")

            If Not neo.NeoConfig.zm.zones Is Nothing Then

                For Each st_zn In neo.NeoConfig.zm.zones

                    lbOp2Index.Items.Add(st_zn.id.ToString)

                Next

            End If

        ElseIf rbOp2GPIO.Checked Then
            Dim value As Object

            For Each value In lbTrigFreeGPIO.Items

                ' Each GPIO destination is the first three characters of the matching trimmed
                ' entry in the trigger free-GPIO list.
                lbOp2Index.Items.Add(value.ToString.Trim.Substring(0, 3))

            Next

            PanelOp1Boolean.BringToFront()

        ElseIf rbOp2Override.Checked Then

            ' OV1 to OV8 are always offered; higher override numbers depend on the
            ' configuration-version check below.
            For i = 1 To 8

                lbOp2Index.Items.Add("OV" & i.ToString)

            Next

            If neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.Am_neoFLEX_2_00) Then

                If Not (neo.NeoConfig.flexnetSlaves Is Nothing) Then

                    '' n+1 because OV enumeration in neo240 starts with 9

                    For i = 9 To (neo.NeoConfig.flexnetSlaves.Length + 1) * 8

                        lbOp2Index.Items.Add("OV" & i.ToString)

                    Next

                End If

            Else

                ' When the version check fails, every override from OV9 up to OV2040 (8 * 255) is
                ' listed.
                For i = 9 To 8 * 255

                    lbOp2Index.Items.Add("OV" & i.ToString)

                Next

            End If

            PanelOp1Boolean.BringToFront()

        End If

        ' Releases the re-entry guard so the next radio change is handled.
        res = False

    End Sub

#End Region


#Region "COMMAND_SEND"

    ''' <summary>
    ''' Assigning Text moves the caret, so the caret position is saved and restored around the
    ''' upper-casing.
    ''' </summary>
    Private Sub checkCommandIsValid(sender As System.Object, e As System.EventArgs) Handles rbCommandAscii.CheckedChanged, txtCommand.TextChanged, txtCommand.Click

        Dim pos As Integer

        If rbCommandHex.Checked Then

            pos = txtCommand.SelectionStart

            txtCommand.Text = txtCommand.Text.ToUpper

            txtCommand.SelectionStart = pos

        End If

        ' And evaluates both operands, so CheckTextIsValidHexCodes also runs in ASCII mode, but
        ' red is shown only when hex mode is checked and the text is invalid.
        If rbCommandHex.Checked And Not CheckTextIsValidHexCodes(txtCommand.Text) Then

            txtCommand.ForeColor = Color.Red

        Else

            txtCommand.ForeColor = Color.Black

        End If

    End Sub
#End Region

#Region "TRIGGERS"


    Private Sub textTrigCommand_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTrigCommand.TextChanged, rbTrigCmdTypeHEX.CheckedChanged

        Dim pos As Integer
        Dim searchString As String
        Dim c As Char
        Dim numHex As Integer = 0

        If rbTrigCmdTypeHEX.Checked Then

            pos = txtTrigCommand.SelectionStart

            searchString = "0123456789ABCDEF"

            ' The text is upper-cased before counting, so lowercase digits also match
            ' searchString. Other characters such as spaces are not counted, so "0a 1b" counts 4
            ' digits.
            txtTrigCommand.Text = txtTrigCommand.Text.ToUpper

            txtTrigCommand.SelectionStart = pos

            For Each c In txtTrigCommand.Text

                If searchString.IndexOf(c) >= 0 Then numHex = numHex + 1

            Next

            ' Red marks more than 128 hex digits, which at two digits per byte matches the
            ' 64-character ASCII limit below, or text that fails the hex-code check.
            If (numHex > 128) Or (Not CheckTextIsValidHexCodes(txtTrigCommand.Text)) Then

                txtTrigCommand.ForeColor = Color.Red

            Else

                txtTrigCommand.ForeColor = Color.Black

            End If

        ElseIf rbTrigCmdTypeASCII.Checked Then

            If txtTrigCommand.Text.Length > 64 Then

                txtTrigCommand.ForeColor = Color.Red

            Else

                txtTrigCommand.ForeColor = Color.Black

            End If

        End If

    End Sub


    Private Sub lbTriggerType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbTriggerType.SelectedIndexChanged

        Dim selection As Char

        ' With no selection, the handler forces the first item. This raises SelectedIndexChanged
        ' again before the code reads SelectedItem.
        If lbTriggerType.SelectedIndex < 0 Then lbTriggerType.SelectedIndex = 0

        ' The trigger kind is read from the second character of the trimmed item text. The
        ' comparison is case-sensitive, so "e" and "E" select different panels.
        selection = CChar(lbTriggerType.SelectedItem.ToString.Trim.Substring(1, 1))

        Select Case selection

            Case "G"
                PanelTrigGPIO.BringToFront()

            Case "U"
                PanelTrigCommand.BringToFront()
                panelPort485selection.Visible = False

            Case "R"
                PanelTrigCommand.BringToFront()
                panelPort485selection.Visible = True

            Case "C", "E"
                PanelTrigCondEvent.BringToFront()
                ' The condition/event list is refreshed each time this panel is shown, so it
                ' reflects the current events.
                UpdateConditionsAndEventsInTriggersList()

            Case "D"
                PanelTrigDate.BringToFront()

            Case "T"
                PanelTrigTime.BringToFront()

            Case "I"
                PanelTrigInput.BringToFront()

                ' Makes sure an input source is always selected when the input trigger panel is
                ' shown.
                If domTrigInpuntSource.SelectedIndex < 0 Then domTrigInpuntSource.SelectedIndex = 0

            Case "A"
                PanelTrigACSI.BringToFront()

            Case "S"
                PanelSysTrigger.BringToFront()

            Case "e"
                PanelTrigECI.BringToFront()
        End Select

    End Sub

    Private Sub RefreshTrigDateType(sender As System.Object, e As System.EventArgs) Handles rbTrigDateSingle.CheckedChanged, rbTrigDatePeriod.CheckedChanged, rbTrigDateDayOfTheWeek.CheckedChanged

        If rbTrigDateSingle.Checked Then

            PanelDate.BringToFront()

            'But I need the Ignore panel to be on top of the mes panel so:

            panelDateItemsIgnore.Visible = True
            panelDateItemsIgnore.BringToFront()

        ElseIf rbTrigDatePeriod.Checked Then

            PanelDatePeriod.BringToFront()
            panelDateItemsIgnore.Visible = True
            panelDateItemsIgnore.BringToFront()

        ElseIf rbTrigDateDayOfTheWeek.Checked Then

            PanelDaysOfTheWeek.BringToFront()
            ' Only the day-of-week mode hides the ignore panel; the single and period modes keep
            ' it visible on top.
            panelDateItemsIgnore.Visible = False

        End If

    End Sub

    Private Sub RefreshTrigTimeType(sender As System.Object, e As System.EventArgs) Handles rbTrigTimePeriod.CheckedChanged, rbTrigTimeSingle.CheckedChanged

        ' The finish time and the start label are only meaningful for a time period, so both
        ' follow the period button.
        panelTimeFinish.Visible = rbTrigTimePeriod.Checked
        labelTimeStart.Visible = rbTrigTimePeriod.Checked

    End Sub

    Private Sub checkMsgLoop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkMsgLoop.CheckedChanged
        ' The repetition count can be edited only when looping is off.
        numMsgRepetitions.Enabled = Not (checkMsgLoop.Checked)
    End Sub

    Private Sub ReturnTypeChanged(sender As System.Object, e As System.EventArgs) Handles cbEventRetType.SelectedIndexChanged

        ' The first two characters of the trimmed selection, upper-cased, decide the mode. "IN"
        ' shows the out-condition controls; "AC" unchecks and locks sequence looping.
        cbOutConditions.Visible = (cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "IN")
        labelOutCondition.Visible = (cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "IN")

        If cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "AC" Then
            chkEventSeqLoop.Checked = False
            chkEventSeqLoop.Enabled = False
        Else
            chkEventSeqLoop.Enabled = True
        End If

    End Sub

    Private Sub chkEventSeqLoop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEventSeqLoop.CheckedChanged
        ' Same rule as the message loop: the repetition count is editable only when the sequence
        ' does not loop.
        numEventSeqRepetitions.Enabled = Not (chkEventSeqLoop.Checked)
    End Sub

#End Region


#Region "EVENT_MNGR"

    Private Sub OnDateEvent() Handles neo.event_Manager_On_Date

        ' Only raises the flag; no controls are changed from this handler.
        needToUpdatePanel = True

    End Sub

#End Region

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes the form the same way as the Back button.
        If e.KeyCode = Keys.Escape Then

            Me.Close()

        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Each page is found by IndexOf rather than a fixed number, so reordering the tabs keeps
        ' each page tied to its own GoToPage method.
        If TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(TabPageTrig) Then
            GoToPageTriggers()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(TabPageCond) Then
            GoToPageConditions()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(TabPageAct) Then
            GoToPageActions()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(TabPageEvents) Then
            GoToPageEvents()
        End If

    End Sub

    Private Sub ListBoxCond_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lbTAvailable.SelectedIndexChanged

        ' Adding a trigger to the expression is allowed only while at least one trigger is
        ' selected.
        btnExprAddTrigg.Enabled = (lbTAvailable.SelectedItems.Count > 0)

    End Sub

    Private Sub listTrigGPIO_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lbTrigFreeGPIO.SelectedIndexChanged

        ' Any change in the GPIO selection marks the trigger as modified.
        tChanged = True

    End Sub

    Private Sub TriggersTabClick(sender As Object, e As EventArgs) Handles btnClearSelTrigger.Click, btnClearAllTriggers.Click

        'Clear Triggers

        If neo Is Nothing Then Exit Sub
        ' One handler serves both buttons and tells them apart by sender.
        If sender.Equals(btnClearAllTriggers) Then
            neo.foSetClearAllTriggers()
        ElseIf sender.Equals(btnClearSelTrigger) Then
            If datagridTriggers.SelectedRows IsNot Nothing Then
                If datagridTriggers.SelectedRows.Count > 0 Then
                    ' Only the first selected row is used. The value of its second cell (index 1),
                    ' as a string, identifies the trigger to clear.
                    neo.foSetClearTrigger(CStr(datagridTriggers.SelectedRows.Item(0).Cells(1).Value))
                End If
            End If
        End If

    End Sub

End Class
