' Turns the user's selections on this Windows Forms form into trigger, condition, action and event
' definitions and sends them to the device object held in the shared neo field, and also clears
' entries or resets the events configuration. Each add handler is wired to both an Add and an Edit
' button; comparing sender picks the mode, and in edit mode the record number comes from cell 0 of
' the first selected row in the matching grid. Builder functions encode the form input into bytes
' or a keyed Collection. Some are shared on NEO240EN and some are called on the neo instance. Only
' a successful encoding leads to a foSetAdd… or foSetEdit… call. The clear handlers compare sender
' with the "all" button to choose between clearing everything and clearing the one selected
' record.
Imports MELDAREL.Device

Partial Public Class formEvents
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one trigger from the type picked in lbTriggerType. The type code is the second
    ''' character of the trimmed item text, so an item whose trimmed text is "[G] GPIO" gives "G".
    ''' The Select Case comparison is case-sensitive under the default binary compare, so "e" and
    ''' "E" reach different builders.
    ''' </summary>
    Private Sub bntAddTrigger_Click(sender As System.Object, e As System.EventArgs) Handles btnAddTrigger.Click, btnEditTrigger.Click
        ' Starts True and is cleared by any branch whose input is incomplete, or by a GPIO add
        ' that is already in use. The final send also needs triggerInfo to be set, so branches
        ' that only leave triggerInfo as Nothing send nothing as well.
        Dim bCanAdd As Boolean = True

        Dim actionPars As Byte() = Nothing

        Dim actionNumber As Byte = 0
        Dim bEdit As Boolean = False

        Dim trigName As String
        Dim trigInstalled As NEO240EN.sT_TRIGGER


        Dim triggerInfo As Collection = Nothing


        Dim arrDOW As Byte() = Nothing

        ' This handler and the factory reset are the only ones here that also require an open
        ' connection before doing anything.
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return


        ' Edit mode needs a selected row; otherwise the click is ignored without any message.
        If sender.Equals(btnEditTrigger) Then

            'check selection
            If datagridTriggers.Rows Is Nothing Then Return
            If datagridTriggers.SelectedRows Is Nothing Then Return
            If datagridTriggers.SelectedRows.Count <= 0 Then Return

            ' The selected trigger number becomes the first argument of foSetEditTrigger further
            ' down.
            actionNumber = CByte(datagridTriggers.SelectedRows(0).Cells(0).Value)                       'get selected event ID
            bEdit = True
        End If

        '1- I should create the right trigger
        '    need to create trigger depending on the type chosen.....
        If lbTriggerType.SelectedIndex < 0 Then lbTriggerType.SelectedIndex = 0

        'get trigger code
        Dim trigCode As String = lbTriggerType.SelectedItem.ToString.Trim.Substring(1, 1)

        Select Case trigCode

            Case "G"
                'get GPIO number
                If lbTrigFreeGPIO.SelectedIndex >= 0 Or bEdit Then

                    'get GPIO number from combo box
                    Dim numGpio As Byte
                    If bEdit And lbTrigFreeGPIO.SelectedIndex < 0 Then
                        ' When editing without a new GPIO choice, the number is taken from the
                        ' selected row's second cell, at characters 1 and 2 of its trimmed text.
                        numGpio = CByte(datagridTriggers.SelectedRows(0).Cells(1).Value.ToString.Trim.Substring(1, 2))
                    Else
                        ' The GPIO number is parsed from characters 1 and 2 of the trimmed item
                        ' text, so items must keep that two-digit layout or CByte throws.
                        numGpio = CByte(lbTrigFreeGPIO.SelectedItem.ToString.Trim.Substring(1, 2))
                    End If

                    ' Numbers from 20 up are passed with 20 subtracted and the flag True. For
                    ' example, 23 is sent as 3 with True, while 7 is sent as 7 with False.
                    If numGpio >= 20 Then
                        triggerInfo = NEO240EN.fBuildTriggerGPIO(numGpio - 20, True)
                    Else
                        triggerInfo = NEO240EN.fBuildTriggerGPIO(numGpio, False)
                    End If

                    'check if GPIO selected is already associated to an existing trigger
                    If neo.NeoConfig.events.tInstalled IsNot Nothing And Not bEdit Then

                        ' Every installed trigger whose code equals the new code blocks the add.
                        ' This duplicate check runs only when adding, so an edit may keep its own
                        ' GPIO.
                        For Each trigInstalled In neo.NeoConfig.events.tInstalled
                            If trigInstalled.code = CStr(triggerInfo.Item("code")) Then
                                bCanAdd = False
                            End If
                        Next
                    End If

                Else
                    ' Reached when no GPIO is selected and the handler is not editing.
                    bCanAdd = False
                End If

            Case "U"

                ' VB's And evaluates both sides, so the hex check runs even in ASCII mode. The
                ' bytes are built only when HEX is chosen and the text validates. Invalid hex, or
                ' neither radio button checked, ends in bCanAdd False.
                If rbTrigCmdTypeHEX.Checked And CheckTextIsValidHexCodes(txtTrigCommand.Text) Then
                    triggerInfo = NEO240EN.fBuildTriggerUDP(ConvertHexCodes2Bytes(txtTrigCommand.Text))
                ElseIf rbTrigCmdTypeASCII.Checked Then
                    triggerInfo = NEO240EN.fBuildTriggerUDP(txtTrigCommand.Text)
                Else
                    bCanAdd = False
                End If

            Case "R"

                If rbTrigCmdTypeHEX.Checked And CheckTextIsValidHexCodes(txtTrigCommand.Text) Then
                    ' Same HEX/ASCII choice as the UDP case, plus the rb485VA state passed through
                    ' as the second builder argument.
                    triggerInfo = NEO240EN.fBuildTriggerRS485(ConvertHexCodes2Bytes(txtTrigCommand.Text), rb485VA.Checked)
                ElseIf rbTrigCmdTypeASCII.Checked Then
                    triggerInfo = NEO240EN.fBuildTriggerRS485(txtTrigCommand.Text, rb485VA.Checked)
                Else
                    bCanAdd = False
                End If

            Case "C"

                'get condition number
                If lbTrigCondOrEvent.Items.Count > 0 And lbTrigCondOrEvent.SelectedIndex >= 0 Then

                    ' The condition number is taken from the first two characters of the selected
                    ' item text.
                    Dim condNum As Byte = CByte(lbTrigCondOrEvent.SelectedItem.ToString.Trim.Substring(0, 2))
                    triggerInfo = NEO240EN.fBuildTriggerCondition(condNum)

                Else
                    bCanAdd = False
                End If
            Case "E"

                'get event number
                If lbTrigCondOrEvent.Items.Count > 0 And lbTrigCondOrEvent.SelectedIndex >= 0 Then
                    ' The event number is read the same way as the condition number, from the
                    ' first two characters of the item.
                    triggerInfo = NEO240EN.fBuildTriggerEvent(CByte(lbTrigCondOrEvent.SelectedItem.ToString.Trim.Substring(0, 2)))
                Else
                    bCanAdd = False
                End If

            Case "I"

                ' With no input source selected, bCanAdd is cleared and no trigger is built.
                If domTrigInpuntSource.SelectedIndex < 0 Then
                    bCanAdd = False
                Else
                    ' The source's list position is used directly as its number. The level goes
                    ' through CSByte, which throws OverflowException outside −128 to 127.
                    triggerInfo = NEO240EN.fBuildTriggerInput(CByte(domTrigInpuntSource.SelectedIndex), CSByte(numTrigInputLevel.Value))

                End If


            Case "D"

                ' Three date modes are handled: a single calendar date, a start/finish period, or
                ' a set of weekdays. The three ignore checkboxes are passed to both the
                ' single-date and period builders.
                If rbTrigDateSingle.Checked Then

                    triggerInfo = NEO240EN.fBuildTriggerDateSingle(MonthCalendar1.SelectionStart, checkIgnoreYear.Checked, checkIgnoreMonth.Checked, checkIgnoreDay.Checked)

                ElseIf rbTrigDatePeriod.Checked Then 'period

                    ' A start later than the finish leaves triggerInfo as Nothing, so the click
                    ' silently sends nothing.
                    If DateTimePickerStart.Value.CompareTo(DateTimePickerFinish.Value) <= 0 Then
                        triggerInfo = NEO240EN.fBuildTriggerDatePeriod(DateTimePickerStart.Value, DateTimePickerFinish.Value,
                                                               checkIgnoreYear.Checked, checkIgnoreMonth.Checked, checkIgnoreDay.Checked)
                    End If

                ElseIf rbTrigDateDayOfTheWeek.Checked Then

                    If lbDaysOfTheWeek.SelectedIndices.Count > 0 Then
                        ' The array holds one byte per selected weekday: the list index of each,
                        ' in selection-index order. Selecting the first and third items gives {0,
                        ' 2}.
                        ReDim arrDOW(lbDaysOfTheWeek.SelectedIndices.Count - 1)
                        For inc As Byte = 0 To CByte(lbDaysOfTheWeek.SelectedIndices.Count - 1)
                            arrDOW(inc) = CType(lbDaysOfTheWeek.SelectedIndices(inc), Byte)
                        Next

                        triggerInfo = NEO240EN.fBuildTriggerDateDOW(arrDOW)

                    End If

                End If

            Case "T"                                                                                   'Time
                ' The single-time overload takes only the start hour, minute and second. The
                ' period overload adds the finish fields.
                If rbTrigTimeSingle.Checked Then

                    triggerInfo = NEO240EN.fBuildTriggerTime(Convert.ToByte(numTimeStartHour.Value),
                                                         Convert.ToByte(numTimeStartMin.Value), Convert.ToByte(numTimeStartSec.Value))

                Else 'time period

                    triggerInfo = NEO240EN.fBuildTriggerTime(Convert.ToByte(numTimeStartHour.Value), Convert.ToByte(numTimeStartMin.Value), Convert.ToByte(numTimeStartSec.Value),
                                              Convert.ToByte(numTimeFinishHour.Value), Convert.ToByte(numTimeFinishMin.Value), Convert.ToByte(numTimeFinishSec.Value))

                End If
            Case "A"
                ' All three ACSI lists need a selection; their indices are passed as raw numbers.
                If lbAcsiType.SelectedIndex >= 0 And lbAcsiAddr.SelectedIndex >= 0 And lbAcsiButton.SelectedIndex >= 0 Then
                    triggerInfo = NEO240EN.fBuildTriggerACSI(CByte(lbAcsiType.SelectedIndex), CByte(lbAcsiAddr.SelectedIndex), CByte(lbAcsiButton.SelectedIndex))
                Else
                    bCanAdd = False
                End If
            Case "S"

                If listSysTrigType.SelectedIndex < 0 Or listSysTrigEvents.SelectedIndex < 0 Then
                    bCanAdd = False
                Else
                    ' Both list indices are shifted by one before the enum casts, so the first
                    ' item of each list maps to enum value 1.
                    triggerInfo = NEO240EN.fBuildTriggerSYS(CType(listSysTrigType.SelectedIndex + 1, NEO240EN.TRIGGER_SYS_TYPES),
                                                            CType(listSysTrigEvents.SelectedIndex + 1, NEO240EN.TRIGGER_SYS_ACTIVATION)
                                                           )
                End If

            Case "e"
                ' Convert.ToUInt16 rounds the control's decimal value and throws if it is outside
                ' 0 to 65535.
                triggerInfo = NEO240EN.fBuildTriggerECI(Convert.ToUInt16(numECITrig.Value))
        End Select



        ' The Collection from any builder is read by its "code" and "data" keys. The code names
        ' the trigger, and the data bytes become its parameters.
        If bCanAdd And (triggerInfo IsNot Nothing) Then


            trigName = CStr(triggerInfo.Item("code"))
            actionPars = CType(triggerInfo.Item("data"), Byte())
            If bEdit Then
                ' Editing passes the grid's trigger number first; otherwise the arguments are the
                ' same as for an add.
                neo.foSetEditTrigger(actionNumber, trigName, txtTriggerName.Text, txtTriggerDescr.Text, actionPars)
            Else
                neo.foSetAddTrigger(trigName, txtTriggerName.Text, txtTriggerDescr.Text, actionPars)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Adds or edits a condition from the expression text. Empty or whitespace-only text returns at
    ''' once, and ConvertText2Cond encodes the expression before either send.
    ''' </summary>
    Private Sub btnAddCondition_Click(sender As System.Object, e As System.EventArgs) Handles btnAddCondition.Click, btnEditCondition.Click

        Dim condNumber As Byte
        Dim condString As String

        condString = txtExprBuilding.Text.Trim
        If condString.Length < 1 Then Return
        If neo Is Nothing Then Return
        If sender.Equals(btnEditCondition) Then
            'check selection
            If datagridConditions.Rows Is Nothing Then Return
            If datagridConditions.SelectedRows Is Nothing Then Return
            If datagridConditions.SelectedRows.Count <= 0 Then Return

            ' The condition number to overwrite comes from cell 0 of the first selected grid row.
            condNumber = CByte(datagridConditions.SelectedRows(0).Cells(0).Value)

            neo.foSetEditCondition(condNumber, ConvertText2Cond(condString), txtCondName.Text, txtCondDescr.Text, chkConditionEnabled.Checked)

        Else
            ' The enabled checkbox is sent with the new condition together with its name and
            ' description.
            neo.foSetAddCondition(ConvertText2Cond(condString), txtCondName.Text, txtCondDescr.Text, chkConditionEnabled.Checked)

        End If
    End Sub

    Private Sub btnClearCond_Click(sender As System.Object, e As System.EventArgs) Handles btnClearSelCond.Click, btnClearAllCond.Click

        If neo Is Nothing Then Return
        ' Clear-all needs no selection. Clearing one needs a selected row, whose cell 0 gives the
        ' condition number.
        If sender.Equals(btnClearAllCond) Then
            neo.foSetClearAllConditions()

        ElseIf sender.Equals(btnClearSelCond) And datagridConditions.SelectedRows.Count > 0 Then

            If datagridConditions.SelectedRows Is Nothing Then Return
            If datagridConditions.SelectedRows.Count = 0 Then Return

            neo.foSetClearCondition(Convert.ToByte(datagridConditions.SelectedRows(0).Cells(0).Value))
            ' The grid selection is dropped after the clear request is sent.
            datagridConditions.ClearSelection()
        End If

    End Sub

    ''' <summary>
    ''' Any sender other than the clear-all button is treated as "clear selected".
    ''' </summary>
    Private Sub btnClearActions_Click(sender As System.Object, e As System.EventArgs) Handles btnClearSelAction.Click, btnClearAllActions.Click

        If neo Is Nothing Then Return
        If sender.Equals(btnClearAllActions) Then
            neo.foSetClearAllActions()

        Else

            If datagridActions.SelectedRows Is Nothing Then Return
            If datagridActions.SelectedRows.Count = 0 Then Return

            ' Convert.ToByte throws if the ID cell is outside 0 to 255 or is not numeric.
            neo.foSetClearAction(Convert.ToByte(datagridActions.SelectedRows(0).Cells(0).Value))
            datagridActions.ClearSelection()
        End If

    End Sub


    ''' <summary>
    ''' Builds one action's bytes from the type chosen in lbAAvailable and sends it as an add or an
    ''' edit. The type is picked by list position (0 to 12), so reordering that list changes which
    ''' builder runs.
    ''' </summary>
    Private Sub btnAddAction_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAction.Click, btnEditAction.Click

        Dim actionNumber As Byte
        Dim bEdit As Boolean

        Dim actionBytes As Byte() = Nothing



        Dim si As UShort


        If neo Is Nothing Then Return
        If sender.Equals(btnEditAction) Then

            'check selection
            If datagridActions.Rows Is Nothing Then Return
            If datagridActions.SelectedRows Is Nothing Then Return
            If datagridActions.SelectedRows.Count <= 0 Then Return

            actionNumber = CByte(datagridActions.SelectedRows(0).Cells(0).Value)                       'get selected event ID
            bEdit = True
        Else
            bEdit = False
        End If

        ' Nothing happens without an action type selected.
        If lbAAvailable.SelectedIndex < 0 Then Return

        Dim output() As UShort = Nothing
        Dim outputIndex As UInt16

        ' Each case leaves actionBytes set, or leaves it as Nothing when the input is incomplete.
        ' Some cases return early instead.
        Select Case lbAAvailable.SelectedIndex                  ''SELEZIONA TIPO AZIONE
            Case 0                                                  'override relay route

                'deve selezuionare l'uscita da cui prendere l'input e selezionarne almeno 
                If lbOp1Source.SelectedIndex < 0 Then Return
                If lbOp2Index.SelectedItems.Count <= 0 Then Return


                'set op1 value
                If CStr(lbOp1Source.SelectedItem.ToString.Trim.Substring(0, 1)) = "M" Then
                    ' A source item starting with "M" is encoded as 7. Other indices 0–6 stay as
                    ' they are, and indices from 7 up are shifted by two: 7 becomes 9 and 8
                    ' becomes 10.
                    outputIndex = 7
                Else
                    outputIndex = CUShort(lbOp1Source.SelectedIndex)
                    If outputIndex > 6 Then outputIndex = outputIndex - 7 + 9
                End If


                'set op2 value
                ReDim output(lbOp2Index.SelectedItems.Count - 1)
                si = 0
                ' The route targets are the raw selected indices of lbOp2Index.
                For Each lbItem In lbOp2Index.SelectedIndices
                    output(si) = CUShort(lbItem)
                    si += 1
                Next
                actionBytes = neo.fBuildActionRoute(outputIndex, output)


            Case 1, 2 'volume and volumeIncremental

                If lbOp2Index.SelectedItems.Count <= 0 Then Return
                ReDim output(lbOp2Index.SelectedItems.Count - 1)

                si = 0
                ' For local outputs the item text is used. Any item containing "M" becomes 7, and
                ' numeric text is parsed. An item that is neither is skipped, so the unused slots
                ' at the end of the array stay 0.
                If rbOp2Source.Checked Then
                    'local outputs
                    For Each lbItem As String In lbOp2Index.SelectedItems

                        If lbItem.Contains("M") Then
                            output(si) = 7
                            si += 1
                        ElseIf UShort.TryParse(lbItem, output(si)) Then
                            si += 1
                        End If
                    Next
                Else
                    'virtual outputs
                    For Each lbItem In lbOp2Index.SelectedIndices
                        output(si) = CUShort(lbItem)
                        si += 1
                    Next
                End If


                ' The output list goes in the second builder argument for local outputs and in the
                ' third for virtual ones. The other one is passed as Nothing.
                If lbAAvailable.SelectedIndex = 1 Then 'normal volume change

                    If rbOp2Source.Checked Then
                        actionBytes = neo.fBuildActionVol(CShort(numActionVolume.Value), output, Nothing)
                    Else
                        actionBytes = neo.fBuildActionVol(CShort(numActionVolume.Value), Nothing, output)
                    End If

                Else 'volume incremental
                    If rbOp2Source.Checked Then
                        actionBytes = neo.fBuildActionVolIncr(CShort(numActionVolume.Value), output, Nothing)
                    Else
                        actionBytes = neo.fBuildActionVolIncr(CShort(numActionVolume.Value), Nothing, output)
                    End If


                End If

            ' Builds the output list the same way as the volume cases. The mute state comes from
            ' checkActionBoolean.
            Case 3 'mute action
                If lbOp2Index.SelectedItems.Count <= 0 Then Return
                ReDim output(lbOp2Index.SelectedItems.Count - 1)

                si = 0
                If rbOp2Source.Checked Then
                    'local outputs
                    For Each lbItem As String In lbOp2Index.SelectedItems

                        If lbItem.Contains("M") Then
                            output(si) = 7
                            si += 1
                        ElseIf UShort.TryParse(lbItem, output(si)) Then
                            si += 1
                        End If
                    Next
                Else
                    'virtual outputs
                    For Each lbItem In lbOp2Index.SelectedIndices
                        output(si) = CUShort(lbItem)
                        si += 1
                    Next
                End If

                If rbOp2Source.Checked Then
                    actionBytes = neo.fBuildActionMute(checkActionBoolean.Checked, output, Nothing)
                Else
                    actionBytes = neo.fBuildActionMute(checkActionBoolean.Checked, Nothing, output)
                End If

            Case 4 'udp command
                ' In hex mode, invalid text leaves actionBytes as Nothing, so nothing is sent.
                ' ASCII text is passed on unchanged.
                If rbCommandHex.Checked Then
                    If CheckTextIsValidHexCodes(txtCommand.Text) Then actionBytes = neo.fBuildActionUDPCmd(CUShort(numPortUDP.Value), txtIP.Text, ConvertHexCodes2Bytes(txtCommand.Text))
                Else
                    actionBytes = CType(neo.fBuildActionUDPCmd(CUShort(numPortUDP.Value), txtIP.Text, txtCommand.Text), Byte())
                End If


            Case 5 '485 action
                ' Same hex/ASCII handling as the UDP case, with the port radio state as the second
                ' argument.
                If rbCommandHex.Checked Then
                    If CheckTextIsValidHexCodes(txtCommand.Text) Then actionBytes = neo.fBuildAction485Cmd(ConvertHexCodes2Bytes(txtCommand.Text), rbPortVA_Action485.Checked)
                Else
                    actionBytes = neo.fBuildAction485Cmd(txtCommand.Text, rbPortVA_Action485.Checked)
                End If

            Case 6 'set gpio

                'deve selezionare l'uscita virtuale da settare
                If lbOp2Index.SelectedItems.Count > 0 Then
                    ReDim output(lbOp2Index.SelectedItems.Count - 1)

                    ' In override mode each selected index is shifted by one, so index 0 becomes
                    ' output 1. Otherwise the number is parsed from characters 1 and 2 of the item
                    ' text. The outputIndex variable is reused as the loop counter.
                    If rbOp2Override.Checked Then

                        For outputIndex = 0 To CUShort(output.Length - 1)
                            output(outputIndex) = CUShort(lbOp2Index.SelectedIndices(outputIndex) + 1)
                        Next
                        actionBytes = neo.fBuildActionSetGPIO_Override(checkActionBoolean.Checked, output)
                    Else

                        Dim sOutputIndex As String

                        For outputIndex = 0 To CUShort(output.Length - 1)
                            sOutputIndex = lbOp2Index.SelectedItems(outputIndex).ToString.Substring(1, 2)
                            output(outputIndex) = CUShort(sOutputIndex)
                        Next
                        actionBytes = neo.fBuildActionSetGPIO(checkActionBoolean.Checked, output)

                    End If
                End If

            Case 7
                ' Looping is encoded as zero repetitions; otherwise the numeric control gives the
                ' repetition count.
                If checkMsgLoop.Checked Then
                    outputIndex = 0
                Else
                    outputIndex = CType(numMsgRepetitions.Value, UInt16)
                End If
                ' The message is identified by the first two characters of the selected item. With
                ' no message selected, nothing is sent.
                If cbMsgAvailable.SelectedItem Is Nothing Then Return
                actionBytes = neo.fBuildActionPlayMsg(cbMsgAvailable.SelectedItem.ToString.Trim.Substring(0, 2), outputIndex)

            Case 8
                ' The delay builder is shared on NEO240EN rather than called on the neo instance.
                ' Each part must fit in a byte or CByte throws.
                actionBytes = NEO240EN.fBuildActionDelay(CByte(numDelayHour.Value), CByte(numDelayMin.Value), CByte(numDelaySec.Value))

            Case 9
                actionBytes = neo.fBuildActionUndoChanges()


            Case 10

                If lbOtherActions.SelectedItems.Count > 0 Then

                    ' Other actions are referenced by selected index plus one, so selecting
                    ' indices 0 and 4 sends {1, 5}.
                    ReDim output(lbOtherActions.SelectedIndices.Count - 1)
                    outputIndex = 0
                    For Each lbItem In lbOtherActions.SelectedIndices
                        output(outputIndex) = CType(lbItem + 1, UInt16)
                        outputIndex += 1
                    Next

                    actionBytes = neo.fBuildActionExeOtherActions(output)

                End If

            Case 11
                actionBytes = neo.fBuildActionEnterEMG()

            Case 12
                actionBytes = neo.fBuildActionExitEMG()
        End Select

        ' Only a successfully built action is sent. Edit mode targets the grid's action number.
        If actionBytes IsNot Nothing Then
            If bEdit Then
                neo.foSetEditAction(actionNumber, actionBytes, txtActionName.Text, txtActionDesc.Text)
            Else
                neo.foSetAddAction(actionBytes, txtActionName.Text, txtActionDesc.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects an event's condition, options and ordered action sequence from the form and sends
    ''' it as an add or an edit.
    ''' </summary>
    Private Sub btnAddEvent_Click(sender As System.Object, e As System.EventArgs) Handles btnAddEvent.Click, btnEditEvent.Click


        Dim eventID As Byte
        Dim bEdit As Boolean = False

        Dim eventCond As Byte, eventAction As Byte = 0
        Dim eventPrio As Byte
        Dim eventRetRelease As Boolean, bEventSeq As Boolean, bRemTrig As Boolean, bUndoActions As Boolean
        Dim eventRetType As Byte


        Dim eventSeqActions() As Byte
        Dim eventSeqReps As Byte
        Dim timeoutMin As Byte, timeoutSec As Byte
        Dim si As Byte
        Dim addString As String

        If sender.Equals(btnEditEvent) Then


            If datagridEvents.SelectedRows Is Nothing Then Return
            If datagridEvents.Rows Is Nothing Then Return
            If datagridEvents.SelectedRows.Count < 1 Then Return

            eventID = CType(datagridEvents.SelectedRows(0).Cells(0).Value, Byte)
            bEdit = True
        End If

        ' SelectedIndex <= 0 rejects the first entry as well as no selection, so the first
        ' condition item cannot be used.
        If cbInConditions.SelectedIndex <= 0 Then Return

        If cbEventRetType.SelectedIndex < 0 Then Return
        If cbEventExeMode.SelectedIndex < 0 Then Return

        ' An event needs at least one action in the sequence list.
        If lbActionsSequence.Items.Count <= 0 Then Return

        'store base data
        eventCond = Convert.ToByte(cbInConditions.SelectedItem.ToString.Substring(0, 2))
        ' Priority and timeout minutes and seconds must each fit in a byte, or CByte throws.
        eventPrio = CByte(numEventPrio.Value)
        timeoutMin = CByte(numEventTimeoutMin.Value)
        timeoutSec = CByte(numEventTimeoutSec.Value)

        ' An execution-mode item whose text starts with "PA", in any letter case, sets the release
        ' flag.
        eventRetRelease = cbEventExeMode.SelectedItem.ToString.Trim.ToUpper.Substring(0, 2) = "PA"

        ' As with message repetitions, looping is sent as zero.
        If chkEventSeqLoop.Checked Then eventSeqReps = 0 Else eventSeqReps = CByte(numEventSeqRepetitions.Value)

        ' The return type is chosen by the first two letters of the item: SI, IN or AC. If none of
        ' them match, eventRetType keeps its default of 0.
        If cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "SI" Then eventRetType = NEO240EN.eEvents_RetType.signal
        If cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "IN" Then eventRetType = NEO240EN.eEvents_RetType.cond
        If cbEventRetType.SelectedItem.ToString.Trim.Substring(0, 2).ToUpper = "AC" Then eventRetType = NEO240EN.eEvents_RetType.state


        'pick last info depending on ret type
        If eventRetType = NEO240EN.eEvents_RetType.cond Then
            ' Only the condition return type needs an output condition, and its first entry is
            ' rejected like the input list's. For the other types eventAction is sent as 0.
            If cbOutConditions.SelectedIndex <= 0 Then Return
            eventAction = Convert.ToByte(cbOutConditions.SelectedItem.ToString.Substring(0, 2))
        Else
            eventAction = 0
        End If

        bUndoActions = chkUndoActions.Checked
        bEventSeq = chkEvacSequence.Checked

        bRemTrig = chkRememberTrigger.Checked


        'populate action seq
        si = 0

        ' One byte is sent per list item, in list order. That order is the sequence the event
        ' runs.
        ReDim eventSeqActions(lbActionsSequence.Items.Count - 1)

        For Each itab In lbActionsSequence.Items
            addString = CStr(itab)
            ' The action ID is the first two characters after the first colon, once trimmed. "3:
            ' 07 Mute" gives "07", which is 7. With no colon, IndexOf returns −1, so the text is
            ' read from its start.
            addString = addString.Substring(addString.IndexOf(":") + 1)
            addString = addString.Trim.Substring(0, 2)
            eventSeqActions(si) = Convert.ToByte(addString)
            si += 1
        Next

        If bEdit Then
            ' Edit sends the same fields as add, preceded by the event number from the grid.
            neo.foSetEditEvent(eventID, eventPrio, eventCond, eventAction, eventRetType, eventRetRelease, bUndoActions,
                           bEventSeq, bRemTrig, eventSeqReps, timeoutMin, timeoutSec, eventSeqActions, txtEventName.Text, txtEventDesc.Text, chkEventEnabled.Checked)
        Else
            neo.foSetAddEvent(eventPrio, eventCond, eventAction, eventRetType, eventRetRelease, bUndoActions,
                           bEventSeq, bRemTrig, eventSeqReps, timeoutMin, timeoutSec, eventSeqActions, txtEventName.Text, txtEventDesc.Text, chkEventEnabled.Checked)
        End If
    End Sub

    Private Sub btnClearEvents_Click(sender As System.Object, e As System.EventArgs) Handles btnClearSelEvents.Click, btnClearAllEvents.Click
        If neo Is Nothing Then Return
        ' Clear-all needs no selection. Otherwise the event number comes from cell 0 of the
        ' selected row, and the grid is then deselected.
        If sender.Equals(btnClearAllEvents) Then
            neo.foSetClearAllEvents()
        Else
            If datagridEvents.SelectedRows Is Nothing Then Return
            If datagridEvents.SelectedRows.Count = 0 Then Return

            neo.foSetClearEvent(Convert.ToByte(datagridEvents.SelectedRows(0).Cells(0).Value))
            datagridEvents.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Deselects every item in the output list used by the route, volume, mute and GPIO actions.
    ''' </summary>
    Private Sub btnAddOp2_Click(sender As System.Object, e As System.EventArgs) Handles btnCleanOp2.Click
        lbOp2Index.ClearSelected()
    End Sub

    Private Sub btnFactoryReset_Click(sender As System.Object, e As System.EventArgs) Handles btnFactoryReset.Click
        If neo Is Nothing Then Return

        If Not neo.Connected Then Return
        ' The device is reset only when the user confirms with OK; Cancel or closing the box does
        ' nothing.
        If MessageBox.Show("You are about to clear all existing events and restore factory configuration. Confirm?", "Events Factory Reset", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            neo.foSetEventsFactoryReset()
        End If
    End Sub

End Class
