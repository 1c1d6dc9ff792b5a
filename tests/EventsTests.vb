Imports System.IO
Imports MELDAREL.Device

''' <summary>formEvents (the Events button of the main windows) against the simulated unit.</summary>
Public Class EventsTests

    ''' <summary>The form as the main windows open it, once its grids show the unit's data.</summary>
    Private Shared Function Open(neo As NEO240EN) As NEOAPP.formEvents
        ' The point passed in is the spot the form is placed relative to. The first test expects
        ' the form at 120,140 when given 100,100, so the form shifts itself by 20 across and 40
        ' down.
        Dim f As New NEOAPP.formEvents(neo, New Point(100, 100))
        f.Show()
        ' The grids are read only after the status label reports "Data Updated". This way every
        ' test starts from the unit's data and not from an empty form. The Assert fails the test
        ' if Ui.Pump never sees the label change.
        Assert.True(Ui.Pump(Function() f.ToolStripStatusLabel1.Text = "Data Updated"))
        Return f
    End Function

    ''' <summary>Each row of a grid as its cells joined by "|", the cells given (all by default).</summary>
    Private Shared Function Rows(g As DataGridView, ParamArray cells() As Integer) As String()
        ' Cells are filtered by ColumnIndex, so they always come out in grid column order,
        ' whatever order the arguments are in. CStr turns an empty cell into "", which leaves two
        ' separators side by side. For example, a trigger with no description reads
        ' "1|G01|True|Door||GPIO input #01".
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).
            Where(Function(c) cells.Length = 0 OrElse cells.Contains(c.ColumnIndex)).Select(Function(c) CStr(c.Value)))).ToArray
    End Function

    ''' <summary>
    ''' The selection is cleared first so that only the given row is selected. The edit, clear,
    ''' launch and menu handlers act on the selected rows, so a leftover selection would change
    ''' their target.
    ''' </summary>
    Private Shared Sub Pick(g As DataGridView, row As Integer)
        g.ClearSelection()
        g.Rows(row).Selected = True
    End Sub

    ''' <summary>A right-click menu entry on the grid of the current tab.</summary>
    Private Shared Sub Menu(f As NEOAPP.formEvents, item As ToolStripItem)
        ' The form's private handler is invoked by name, with the shared menu strip as sender and
        ' the chosen item in the event args, the same as a click on that item would raise.
        Ui.Invoke(f, "CommonContextMenuStrip_ItemClicked", f.CommonContextMenuStrip, New ToolStripItemClickedEventArgs(item))
    End Sub

    Private Shared Sub AddTrigger(neo As NEO240EN, t As Collection, name As String)
        ' The collections built by NEO240EN.fBuildTrigger... carry the trigger's "code" and its
        ' raw "data". The description is always left empty here.
        neo.foSetAddTrigger(CStr(t("code")), name, "", CType(t("data"), Byte()))
    End Sub

    ''' <summary>A unit with GPIO 1 as trigger, condition 1 on it, and the given actions.</summary>
    Private Shared Function UnitWith(ParamArray actions As Byte()()) As NEO240EN
        ' The GPIO 1 trigger is added before the condition so that the expression "G01" names a
        ' trigger that exists. Actions are named A1, A2 and so on, in the order they are passed.
        Dim neo As NEO240EN = Ui.FreshUnit()
        AddTrigger(neo, NEO240EN.fBuildTriggerGPIO(1, False), "Door")
        neo.foSetAddCondition("G01", "Open", "", True)
        For i = 0 To actions.Length - 1
            neo.foSetAddAction(actions(i), "A" & (i + 1), "")
        Next
        Return neo
    End Function

    <Fact>
    Public Sub OpensBesideItsParentWithTheUnitsEventsAndTheSummary()
        Ui.Run(Sub()
                   ' UnitWith gives trigger G01 and condition 01. This test adds trigger S01,
                   ' condition 02 and event 1, so each grid has a row to compare and a count above
                   ' zero.
                   Dim neo As NEO240EN = UnitWith(NEO240EN.fBuildActionRoute(7, {1US}))
                   AddTrigger(neo, NEO240EN.fBuildTriggerSYS(NEO240EN.TRIGGER_SYS_TYPES.FLT, NEO240EN.TRIGGER_SYS_ACTIVATION.Inactive), "No fault")
                   neo.foSetAddCondition("S01", "Quiet", "desc", True)
                   neo.foSetAddEvent(5, 2, 0, 1, False, True, True, True, 1, 2, 5, {1}, "Evac", "", True)
                   Dim f = Open(neo)
                   ' 100,100 from Open plus the form's own offset gives 120,140.
                   Assert.Equal(New Point(120, 140), f.Location)
                   Assert.Equal({"1|G01|True|Door||GPIO input #01", "2|S01|True|No fault||System FLT Inactive"}, Rows(f.datagridTriggers))
                   Assert.Equal({"01|False|Yes|G01|Open|", "02|True|Yes|S01|Quiet|desc"}, Rows(f.datagridConditions))
                   Assert.Equal({"01|True|...|A1||Route source 7 to zones 1"}, Rows(f.datagridActions))
                   ' Column 1 is left out of the comparison. The event's action list prints each
                   ' action number followed by two spaces ("01  "). The two timing arguments 2 and
                   ' 5 appear as "02:05".
                   Assert.Equal({"1|False|Yes|5|2|0|01  |Full|Single|1|Yes|Yes|Yes|02:05|Evac||"}, Rows(f.datagridEvents, 0, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17))
                   ' Condition 02 sits at index 2 of cbInConditions, so that list has one entry
                   ' ahead of the conditions, while the action list starts at index 0. A
                   ' description is shown in parentheses only when it is not empty.
                   Assert.Equal({"02: Quiet (desc)", "01: A1"}, {CStr(f.cbInConditions.Items(2)), CStr(f.cbAAvailable.Items(0))})
                   ' The events count is pumped for, because it can lag behind the other counters
                   ' read on the next line.
                   Assert.True(Ui.Pump(Function() f.txtEventsCount.Text = "1"))
                   Assert.Equal({"2", "2", "1", "1"}, {f.txtTriggersCount.Text, f.txtConditionsCount.Text, f.txtActionsCount.Text, f.textEvacCount.Text})
                   ' The "active" boxes are padded, so they are trimmed before comparing.
                   ' Condition 02 reads True in the grid above, and "2" is the active condition
                   ' shown here.
                   Assert.Equal({"S01", "2", "1", "None"}, {f.txtTriggersActive.Text.Trim, f.txtConditionsActive.Text.Trim, f.txtEventsActive.Text.Trim, f.txtEventsOnExecution.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub AddsATriggerOfEachKind()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = UnitWith()
                   neo.foSetAddEvent(99, 1, 0, 1, False, True, False, True, 1, 0, 0, {}, "Ev", "", True)
                   Dim f = Open(neo)
                   f.lbTrigFreeGPIO.SelectedIndex = 13                     ' G20, the ECI general input
                   ' The date, hour, level, command, ACSI, system and ECI fields are set once
                   ' before the loop. Each trigger kind then takes only its own fields when it is
                   ' added.
                   f.MonthCalendar1.SetDate(New Date(2024, 3, 1))
                   f.numTimeStartHour.Value = 8
                   f.numTrigInputLevel.Value = -20
                   ' Typed as text, "PING" is stored as its character codes and shown as hex: 50
                   ' 49 4E 47.
                   f.txtTrigCommand.Text = "PING"
                   ' The ACSI list indexes 1, 2 and 3 show up unchanged as type 1, address 2 and
                   ' button 3.
                   f.lbAcsiType.SelectedIndex = 1 : f.lbAcsiAddr.SelectedIndex = 2 : f.lbAcsiButton.SelectedIndex = 3
                   f.listSysTrigType.SelectedIndex = 1 : f.listSysTrigEvents.SelectedIndex = 2
                   f.numECITrig.Value = 300
                   ' Kinds 0 to 10 are eleven trigger types. Together with the G01 that UnitWith
                   ' adds, this gives the 12 rows expected below.
                   For kind = 0 To 10
                       f.lbTriggerType.SelectedIndex = kind
                       ' Kind 5 is the RS485 trigger. Choosing the VA port is what makes it read
                       ' "RS485 VA command".
                       If kind = 5 Then f.rb485VA.Checked = True
                       ' Kinds 6 and 7 point at a condition and an event. Index 0 picks condition
                       ' 01 and event 01, which the unit already holds.
                       If kind = 6 OrElse kind = 7 Then f.lbTrigCondOrEvent.SelectedIndex = 0
                       f.txtTriggerName.Text = "T" & kind
                       f.btnAddTrigger.PerformClick()
                   Next
                   Assert.True(Ui.Pump(Function() f.datagridTriggers.RowCount = 12))
                   ' Each kind is numbered on its own, so every new code ends in 01 except the
                   ' GPIO, whose number is the chosen input (G20). Kind 5 reuses the "PING" text
                   ' from kind 4.
                   Assert.Equal({"G01|GPIO input #01", "G20|ECI general input", "D01|Date 2024-03-01", "T01|Time 08:00:00", "I01|Any input above -20 dB",
                                 "U01|UDP command: 50 49 4E 47", "R01|RS485 VA command: 50 49 4E 47", "C01|Condition 01", "E01|Event 01",
                                 "A01|ACSI type 1, address 2, button 3", "S01|System VA Active", "e01|ECI input 300"}, Rows(f.datagridTriggers, 1, 5))
                   ' The name column is cell 3. Row 11 is the last one added, kind 10, named
                   ' "T10".
                   Assert.Equal("T10", f.datagridTriggers.Rows(11).Cells(3).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditsAGpioTriggerKeepingItsInputAndClearsTriggers()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = UnitWith()
                   AddTrigger(neo, NEO240EN.fBuildTriggerUDP("PING"), "Ping")
                   AddTrigger(neo, NEO240EN.fBuildTriggerECI(7), "Eci")
                   Dim f = Open(neo)
                   Pick(f.datagridTriggers, 0)
                   ' Only the name changes. With type 0 kept, the edited row still reads G01, the
                   ' original input, rather than a newly picked free GPIO.
                   f.lbTriggerType.SelectedIndex = 0
                   f.txtTriggerName.Text = "Front door"
                   f.btnEditTrigger.PerformClick()
                   Assert.True(Ui.Pump(Function() Rows(f.datagridTriggers)(0) = "1|G01|True|Front door||GPIO input #01"))
                   Pick(f.datagridTriggers, 1)
                   ' Clearing row 1 (U01) leaves G01 and e01. The menu Clear that follows then
                   ' removes e01 from the same index.
                   f.btnClearSelTrigger.PerformClick()
                   Assert.True(Ui.Pump(Function() Rows(f.datagridTriggers, 1).SequenceEqual({"G01", "e01"})))
                   Pick(f.datagridTriggers, 1)
                   Menu(f, f.ToolStripMenuItemClear)
                   Assert.True(Ui.Pump(Function() f.datagridTriggers.RowCount = 1))
                   f.btnClearAllTriggers.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridTriggers.RowCount = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub RefusesADuplicatedGpioAndInvalidHexButTakesHexEndingInASeparator()
        Ui.Run(Sub()
                   Dim f = Open(Ui.FreshUnit())
                   f.lbTriggerType.SelectedIndex = 0
                   ' On a fresh unit the free-GPIO list starts at input 1, so index 2 is G03.
                   f.lbTrigFreeGPIO.SelectedIndex = 2
                   f.txtTriggerName.Text = "Door"
                   f.btnAddTrigger.PerformClick()
                   f.txtTriggerName.Text = "Window"                           ' the same GPIO, before the list refreshes
                   ' The second add is refused because G03 is taken. The name "Window" stays in
                   ' the box and is later used by the UDP trigger, which is why the expected rows
                   ' pair U01 with Window.
                   f.btnAddTrigger.PerformClick()
                   f.lbTriggerType.SelectedIndex = 4
                   f.rbTrigCmdTypeHEX.Checked = True
                   ' "0g" is not hex. The box turns red and the add that follows is refused, as is
                   ' the blank command after it.
                   f.txtTrigCommand.Text = "0g 01"
                   Assert.Equal(Color.Red, f.txtTrigCommand.ForeColor)
                   f.btnAddTrigger.PerformClick()
                   f.txtTrigCommand.Text = " "
                   f.btnAddTrigger.PerformClick()
                   ' A comma separator, a one-digit byte and a trailing space are all accepted:
                   ' "0a, 1 " is stored as 0A 01.
                   f.txtTrigCommand.Text = "0a, 1 "
                   f.btnAddTrigger.PerformClick()
                   f.TabControl1.SelectedTab = f.TabPageAct
                   ' Action kind 5 is the RS485 command. With no port chosen it uses PA, as the
                   ' expected "RS485 PA command" shows.
                   f.lbAAvailable.SelectedIndex = 5
                   f.rbCommandHex.Checked = True
                   f.txtCommand.Text = "A0 XY"
                   Assert.Equal(Color.Red, f.txtCommand.ForeColor)
                   f.btnAddAction.PerformClick()
                   ' A trailing ";" is accepted. "A0;B1;" gives the two bytes A0 B1, while "XY"
                   ' above was refused.
                   f.txtCommand.Text = "A0;B1;"
                   f.btnAddAction.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridTriggers.RowCount = 2 AndAlso f.datagridActions.RowCount = 1))
                   Assert.Equal({"G03|Door|GPIO input #03", "U01|Window|UDP command: 0A 01"}, Rows(f.datagridTriggers, 1, 3, 5))
                   Assert.Equal("RS485 PA command: A0 B1", f.datagridActions.Rows(0).Cells(5).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub BuildsEditsEnablesAndClearsConditions()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = Ui.FreshUnit()
                   AddTrigger(neo, NEO240EN.fBuildTriggerGPIO(1, False), "One")
                   AddTrigger(neo, NEO240EN.fBuildTriggerGPIO(2, False), "Two")
                   Dim f = Open(neo)
                   f.TabControl1.SelectedTab = f.TabPageCond
                   f.lbTAvailable.SelectedIndex = 0
                   ' The builder inserts trigger codes and operators in the order clicked, which
                   ' yields "G01 AND NOT G02".
                   f.btnExprAddTrigg.PerformClick()
                   f.btnExprAddAND.PerformClick()
                   f.btnExprAddNOT.PerformClick()
                   f.lbTAvailable.SelectedIndex = 1
                   f.btnExprAddTrigg.PerformClick()
                   ' The builder shows a remaining size of 56, and the expression text stays
                   ' black, the colour the builder shows for an accepted expression.
                   Assert.Equal({"56", "Black"}, {f.txtExprRemainingSize.Text, f.txtExprBuilding.ForeColor.Name})
                   f.txtCondName.Text = "Only one"
                   f.btnAddCondition.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridConditions.RowCount = 1))
                   Assert.Equal("01|False|Yes|G01 AND NOT G02|Only one|", Rows(f.datagridConditions)(0))
                   Pick(f.datagridConditions, 0)
                   f.btnExprReset.PerformClick()
                   ' The text can also be typed straight into the builder after a reset. It is
                   ' stored as spaced tokens with a trailing space.
                   f.txtExprBuilding.Text = "G02 OR ( G01 )"
                   f.btnEditCondition.PerformClick()
                   Assert.True(Ui.Pump(Function() Rows(f.datagridConditions, 3)(0) = "G02 OR ( G01 ) "))
                   Pick(f.datagridConditions, 0)
                   Menu(f, f.ToolStripMenuItemDisable)
                   Assert.True(Ui.Pump(Function() Rows(f.datagridConditions, 2)(0) = "No"))
                   ' The builder text is still set from the edit, so the same expression is added
                   ' a second time as condition 02.
                   f.btnAddCondition.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridConditions.RowCount = 2))
                   Pick(f.datagridConditions, 0)
                   f.btnClearSelCond.PerformClick()
                   ' Clearing condition 01 leaves the other one as 02. Conditions are not
                   ' renumbered, unlike actions in the later test.
                   Assert.True(Ui.Pump(Function() Rows(f.datagridConditions, 0).SequenceEqual({"02"})))
                   f.btnClearAllCond.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridConditions.RowCount = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddsAnActionOfEachKind()
        Ui.Run(Sub()
                   Dim f = Open(Ui.FreshUnit())
                   f.TabControl1.SelectedTab = f.TabPageAct
                   ' The IP, port, delay and loop fields are set once. Only the kinds that read
                   ' them use them: UDP, delay and play message.
                   f.txtIP.Text = "127.0.0.1"
                   f.numPortUDP.Value = 5000
                   f.numDelayMin.Value = 2
                   f.checkMsgLoop.Checked = True
                   For kind = 0 To 12
                       f.lbAAvailable.SelectedIndex = kind
                       Select Case kind
                           ' The target list holds zones, with "all" at index 0 and zone n at
                           ' index n. The source list is zero-based, so index 6 is source 7.
                           Case 0 : f.lbOp1Source.SelectedIndex = 6 : f.lbOp2Index.SetSelected(2, True)
                           Case 1 : f.numActionVolume.Value = -10 : f.lbOp2Index.SetSelected(0, True)
                           Case 2 : f.numActionVolume.Value = 3 : f.lbOp2Index.SetSelected(1, True) : f.lbOp2Index.SetSelected(3, True)
                           ' Switching rbOp2Source turns the same list into sources, so index 6
                           ' again means source 7, as in the mute row.
                           Case 3 : f.checkActionBoolean.Checked = True : f.rbOp2Source.Checked = True : f.lbOp2Index.SetSelected(6, True)
                           ' "HI" is left in the box, so kind 5 (RS485 VA) sends the same bytes,
                           ' 48 49, as the UDP action.
                           Case 4 : f.txtCommand.Text = "HI"
                           Case 5 : f.rbPortVA_Action485.Checked = True
                           ' For the override action, index 2 is OV3.
                           Case 6 : f.lbOp2Index.SetSelected(2, True)
                           ' "Execute actions" can only point at actions that already exist, so
                           ' the loop waits for the ten added so far. Index 1 is action 2.
                           Case 10 : Assert.True(Ui.Pump(Function() f.lbOtherActions.Items.Count = 10)) : f.lbOtherActions.SetSelected(1, True)
                       End Select
                       f.btnAddAction.PerformClick()
                   Next
                   Assert.True(Ui.Pump(Function() f.datagridActions.RowCount = 13))
                   Assert.Equal({"01|Route source 7 to zones 2", "02|Set volume -10 dB: zones all", "03|Volume increment 3 dB: zones 1,3", "04|Mute: sources 7",
                                 "05|UDP command to 127.0.0.1:5000: 48 49", "06|RS485 VA command: 48 49", "07|Set override OV3 on", "08|Play message AL in loop",
                                 "09|Delay 00:02:00", "10|Undo changes", "11|Execute actions 2", "12|Enter EMG status", "13|Exit EMG status"}, Rows(f.datagridActions, 0, 5))
                   ' After the loop all 13 actions are offered, as "Action n".
                   Assert.Equal("Action 13", f.lbOtherActions.Items(12))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditsAnActionAndClearingOneRenumbersTheRestAndTheEvents()
        Ui.Run(Sub()
                   ' Actions A1 to A4 are enter EMG, exit EMG, undo, and "execute actions 1 and
                   ' 3". The event runs actions 2 and 3.
                   Dim neo As NEO240EN = UnitWith(NEO240EN.fBuildActionEnterEMG, NEO240EN.fBuildActionExitEMG, NEO240EN.fBuildActionUndoChanges, NEO240EN.fBuildActionExeOtherActions({1US, 3US}))
                   neo.foSetAddEvent(99, 1, 0, 1, False, True, False, True, 1, 0, 0, {2, 3}, "Ev", "", True)
                   Dim f = Open(neo)
                   f.TabControl1.SelectedTab = f.TabPageAct
                   ' Kind 8 is the delay action. The 30 seconds given here appear as 00:00:30 once
                   ' A2 is replaced.
                   f.lbAAvailable.SelectedIndex = 8
                   f.numDelaySec.Value = 30
                   f.txtActionName.Text = "Wait"
                   Pick(f.datagridActions, 1)
                   f.btnEditAction.PerformClick()
                   Assert.True(Ui.Pump(Function() Rows(f.datagridActions, 0, 5)(1) = "02|Delay 00:00:30"))
                   Pick(f.datagridActions, 0)
                   f.btnClearSelAction.PerformClick()
                   ' Removing action 01 renumbers the rest down by one. Event 1's list {2,3}
                   ' becomes "01  02  ". The "execute actions 1 and 3" action loses its reference
                   ' to 1, and its 3 becomes 2.
                   Assert.True(Ui.Pump(Function() f.datagridActions.RowCount = 3))
                   Assert.Equal({"01|True|Delay 00:00:30", "02|True|Undo changes", "03|False|Execute actions 2"}, Rows(f.datagridActions, 0, 1, 5))
                   Assert.Equal("01  02  ", f.datagridEvents.Rows(0).Cells(7).Value)
                   Assert.Equal({"01: Wait", "02: A3", "03: A4"}, f.cbAAvailable.Items.Cast(Of String))
                   Pick(f.datagridActions, 0)
                   Menu(f, f.ToolStripMenuItemClearAll)
                   ' Clearing all actions also empties every event's action list.
                   Assert.True(Ui.Pump(Function() f.datagridActions.RowCount = 0 AndAlso f.datagridEvents.Rows(0).Cells(7).Value = ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub QueuesActionsThenAddsEditsAndClearsEvents()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = UnitWith(NEO240EN.fBuildActionEnterEMG, NEO240EN.fBuildActionExitEMG)
                   neo.foSetAddCondition("!G01", "Closed", "", True)
                   Dim f = Open(neo)
                   f.TabControl1.SelectedTab = f.TabPageEvents
                   ' Index n of the condition lists is condition n (see the first test). This
                   ' event starts on condition 1 (G01) and ends on condition 2 ("!G01"), with
                   ' return type index 1 shown as "In-out".
                   f.cbInConditions.SelectedIndex = 1
                   f.cbEventRetType.SelectedIndex = 1
                   f.cbOutConditions.SelectedIndex = 2
                   f.cbAAvailable.SelectedIndex = 0
                   f.btnQueueAction.PerformClick()
                   f.cbAAvailable.SelectedIndex = 1
                   ' The same action can be queued twice. The queue is A1, A2, A2 before the two
                   ' menu entries below change it.
                   f.btnQueueAction.PerformClick()
                   f.btnQueueAction.PerformClick()
                   f.lbActionsSequence.SelectedIndex = 1
                   Ui.Invoke(f, "ContextMenuStrip1_ItemClicked", f.ContextMenuActionList, New ToolStripItemClickedEventArgs(f.ContextMenuActionList.Items(0)))
                   f.lbActionsSequence.SelectedIndex = 2
                   Ui.Invoke(f, "ContextMenuStrip1_ItemClicked", f.ContextMenuActionList, New ToolStripItemClickedEventArgs(f.ContextMenuActionList.Items(2)))
                   ' The two menu entries leave A2 first and A1 second, with one copy of A2 gone.
                   ' Entries are shown as "nº: action".
                   Assert.Equal({"1º: 02: A2", "2º: 01: A1"}, f.lbActionsSequence.Items.Cast(Of String))
                   f.numEventPrio.Value = 10
                   f.txtEventName.Text = "Alarm"
                   f.btnAddEvent.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridEvents.RowCount = 1))
                   Dim cells() As Integer = {0, 3, 4, 5, 6, 7, 8, 9, 10, 14, 15}
                   Assert.Equal("1|Yes|10|1|2|02  01  |Full|In-out|1|00:00|Alarm", Rows(f.datagridEvents, cells)(0))
                   Pick(f.datagridEvents, 0)
                   f.cbEventRetType.SelectedIndex = 0
                   f.cbEventExeMode.SelectedIndex = 1
                   f.chkEventSeqLoop.Checked = True
                   f.btnEditEvent.PerformClick()
                   ' Return type index 0 ("Single") drops the out-condition to 0. Execute mode
                   ' index 1 reads "Partial", and the loop box turns cell 10 from "1" into "Loop".
                   Assert.True(Ui.Pump(Function() Rows(f.datagridEvents, cells)(0) = "1|Yes|10|1|0|02  01  |Partial|Single|Loop|00:00|Alarm"))
                   Pick(f.datagridEvents, 0)
                   Menu(f, f.ToolStripMenuItemDisable)
                   Assert.True(Ui.Pump(Function() f.datagridEvents.Rows(0).Cells(3).Value = "No"))
                   ' The form fields still hold the edited values, so a second event is added with
                   ' them.
                   f.btnAddEvent.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridEvents.RowCount = 2))
                   Pick(f.datagridEvents, 0)
                   f.btnClearSelEvents.PerformClick()
                   ' Events keep their numbers when one is cleared: the survivor stays 2.
                   Assert.True(Ui.Pump(Function() Rows(f.datagridEvents, 0).SequenceEqual({"2"})))
                   f.btnClearAllEvents.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridEvents.RowCount = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub LaunchesAndStopsAnEventFromTheMenuAndByDoubleClick()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = UnitWith(NEO240EN.fBuildActionRoute(7, {1US}), NEO240EN.fBuildActionVol(-20, Nothing, {0US}))
                   neo.foSetAddEvent(99, 1, 0, 1, False, True, False, True, 1, 0, 0, {1, 2}, "Ev", "", True)
                   ' Trigger E01 follows event 1, so the active-trigger box shows whether the
                   ' event is running.
                   AddTrigger(neo, NEO240EN.fBuildTriggerEvent(1), "Running")
                   Dim f = Open(neo)
                   f.TabControl1.SelectedTab = f.TabPageEvents
                   Pick(f.datagridEvents, 0)
                   ' A double click on a selected event launches it when it is idle and stops it
                   ' when it runs. The test calls it twice to see both cases.
                   Dim doubleClick = Sub() Ui.Invoke(f, "datagridEvents_MouseDoubleClick", f.datagridEvents, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                   doubleClick()
                   Assert.True(Ui.Pump(Function() f.txtEventsOnExecution.Text.Trim = "1" AndAlso f.txtTriggersActive.Text.Contains("E01")))
                   ' Cell 17 is filled only while the event runs. For this reason the export test
                   ' compares columns 0 to 16 only.
                   Assert.True(Ui.Pump(Function() f.datagridEvents.Rows(0).Cells(17).Value <> ""))
                   Pick(f.datagridEvents, 0)
                   doubleClick()
                   Assert.True(Ui.Pump(Function() f.txtEventsOnExecution.Text = "None"))
                   Pick(f.datagridEvents, 0)
                   ' The menu entries change the unit's configuration directly. The list of
                   ' running events holds event 1 right after Launch and is empty after Stop, with
                   ' no pumping needed.
                   Menu(f, f.ToolStripMenuItemLaunch)
                   Assert.Equal(New Byte() {1}, neo.NeoConfig.events.eInExecution)
                   Menu(f, f.ToolStripMenuItemStop)
                   Assert.Empty(neo.NeoConfig.events.eInExecution)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportsResetsAndImportsTheEventConfigurationThroughItsButtons()
        Ui.Run(Sub()
                   Dim neo As NEO240EN = UnitWith(NEO240EN.fBuildActionPlayMsg("EM", 2))
                   neo.foSetAddEvent(3, 1, 1, 2, True, False, True, False, 0, 1, 0, {1, 1}, "Ev", "d", False)
                   Dim f = Open(neo)
                   ' Column 17 is left out because it changes while events run, and it is not part
                   ' of what export and import carry.
                   Dim grids = Function() Rows(f.datagridTriggers).Concat(Rows(f.datagridConditions)).Concat(Rows(f.datagridActions)).Concat(Rows(f.datagridEvents, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16)).ToArray
                   Dim before() As String = grids()
                   Dim file As String = Path.ChangeExtension(Path.GetTempFileName, "bin"), encoded As String = Path.ChangeExtension(Path.GetTempFileName, "bin")
                   ' Each Answer is set before the click whose dialog it answers. The export and
                   ' the encoder button write to two different files.
                   Answer(file)
                   f.btnExportEvents.PerformClick()
                   Answer(encoded)
                   f.btnTEST_Encoder.PerformClick()
                   ' The Events export and the encoder button produce the same file content.
                   Assert.Equal(IO.File.ReadAllText(file), IO.File.ReadAllText(encoded))
                   ' Trigger type 6 lists conditions. After the reset that list holds only the "No
                   ' conditions available" entry.
                   f.lbTriggerType.SelectedIndex = 6
                   ' The recorded messages are cleared so that the final check sees only this
                   ' test's three dialogs, in order.
                   Ui.Shown.Clear()
                   Answer(DialogResult.OK)
                   f.btnFactoryReset.PerformClick()
                   Assert.True(Ui.Pump(Function() grids().Length = 0))
                   Assert.Equal({"No conditions available"}, f.lbTrigCondOrEvent.Items.Cast(Of String))
                   ' A fresh temp file is not an events file. It is rejected with "Invalid events
                   ' file" before any overwrite prompt, which is why only one overwrite question
                   ' is recorded.
                   Answer(Path.GetTempFileName, DialogResult.OK)
                   f.btnImportEvents.PerformClick()
                   Answer(file, DialogResult.OK)
                   f.btnImportEvents.PerformClick()
                   Assert.True(Ui.Pump(Function() f.datagridEvents.RowCount = 1))
                   ' Importing the exported file restores every grid row exactly as it was before
                   ' the reset.
                   Assert.Equal(before, grids())
                   Assert.Equal({"You are about to clear all existing events and restore factory configuration. Confirm?", "Invalid events file",
                                 "You are about to overwrite all existing events with new configuration file. Confirm?"}, Ui.Shown)
               End Sub)
    End Sub

End Class
