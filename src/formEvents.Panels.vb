' Displays a device's event configuration (triggers, conditions, actions, events and audio
' messages) and helps build condition expressions. Two timers drive it. Timer1 renews the device
' subscriptions and copies live counters and active lists into text boxes. Timer2 waits until the
' device reports its events data current, then rebuilds every list, grid and combo once, guarded
' by the needToUpdatePanel flag. The GoToPage methods set default selections when a tab opens, and
' EditExpresion inserts expression tokens while checking size and validity against the device; all
' methods share the neo device and its NeoConfig.events data, and the rebuild methods rely on
' Timer2 having checked the connection first.
Partial Public Class formEvents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Device whose configuration every method reads; it can be Nothing, so the timer handlers and
    ''' the triggers-list refresh check it before use.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN  'Dispositivo

    'Localización original del panel padre

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Cambia la ubicación del formulario para que no se superponga al padre
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Polls live status: once neo is connected and Iniciado is set, each tick renews both
    ''' subscriptions and redraws the counters and the active lists, one item per line.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If neo Is Nothing Then Exit Sub
        If (Not neo.Connected) Or (Not Iniciado) Then Exit Sub


        neo.EventManagerActivateSubscription(60)
        neo.AudioRecordsActivateSubscription(60)

        txtTriggersCount.Text = neo.NeoConfig.events.tCount.ToString
        txtConditionsCount.Text = neo.NeoConfig.events.cCount.ToString
        txtActionsCount.Text = neo.NeoConfig.events.aCount.ToString
        txtEventsCount.Text = neo.NeoConfig.events.eCount.ToString
        textEvacCount.Text = neo.NeoConfig.events.evacCount.ToString
        ' A Nothing array and an empty one both show "None"; tActive holds strings, while cActive,
        ' eActive and eInExecution below hold bytes written as decimal numbers, so eActive {3, 12}
        ' shows "3" and "12" on separate lines.
        If neo.NeoConfig.events.tActive Is Nothing Then
            txtTriggersActive.Text = "None"
        Else
            If neo.NeoConfig.events.tActive.Length = 0 Then
                txtTriggersActive.Text = "None"
            Else
                ' Cleared first because the loop appends, and every item is followed by CRLF, so
                ' the text ends with a line break.
                txtTriggersActive.Text = ""
                For Each s As String In neo.NeoConfig.events.tActive
                    txtTriggersActive.Text &= s
                    txtTriggersActive.Text &= vbCrLf
                Next
            End If
        End If
        If neo.NeoConfig.events.cActive Is Nothing Then
            txtConditionsActive.Text = "None"
        Else
            If neo.NeoConfig.events.cActive.Length = 0 Then
                txtConditionsActive.Text = "None"
            Else
                txtConditionsActive.Text = ""
                For Each s As Byte In neo.NeoConfig.events.cActive
                    txtConditionsActive.Text &= s.ToString
                    txtConditionsActive.Text &= vbCrLf
                Next
            End If
        End If
        If neo.NeoConfig.events.eActive Is Nothing Then
            txtEventsActive.Text = "None"
        Else
            If neo.NeoConfig.events.eActive.Length = 0 Then
                txtEventsActive.Text = "None"
            Else
                txtEventsActive.Text = ""
                For Each s As Byte In neo.NeoConfig.events.eActive
                    txtEventsActive.Text &= s.ToString
                    txtEventsActive.Text &= vbCrLf
                Next
            End If
        End If
        If neo.NeoConfig.events.eInExecution Is Nothing Then
            txtEventsOnExecution.Text = "None"
        Else
            If neo.NeoConfig.events.eInExecution.Length = 0 Then
                txtEventsOnExecution.Text = "None"
            Else
                txtEventsOnExecution.Text = ""
                For Each s As Byte In neo.NeoConfig.events.eInExecution
                    txtEventsOnExecution.Text &= s.ToString
                    txtEventsOnExecution.Text &= vbCrLf
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' needToUpdatePanel stays True while disconnected or while the events data is not current, and
    ''' the first tick after both conditions clear rebuilds all panels once and resets the flag.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo UpdateFailed

        'checks if the datas are already setup
        Static counter As Integer = 0

        If neo Is Nothing OrElse Not neo.Connected Then
            ToolStripStatusLabel1.Text = "Not connected"
            needToUpdatePanel = True
            Exit Sub
        End If

        ' The rebuild runs only after OnDate reports the EVENTS_VERSION data current; until then
        ' the status shows "Retrieving Data".
        If Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.EVENTS_VERSION) Then
            ToolStripStatusLabel1.Text = "Retrieving Data"
            needToUpdatePanel = True
            Exit Sub
        End If

        ' the data is setup and onDate
        If needToUpdatePanel Then
            ToolStripStatusLabel1.Text = "Data Updated"
            ' counter counts quiet ticks after a rebuild and keeps its value between ticks because
            ' it is Static; reset to 0 here, it reaches 51 on the 51st quiet tick and the status
            ' label is cleared from the 52nd tick on.
            counter = 0
            ' UpdateConditionsOnPanel ends by refreshing the trigger tab's condition or event
            ' list, which reads the device data directly rather than the other panels.
            UpdateTriggersOnPanel()
            UpdateConditionsOnPanel()

            UpdateActionsOnPanel()
            UpdateEventsOnPanel()
            UpdateMessagesOnPanel()
            ' Cleared only after all five updates succeed; an error in any of them jumps to
            ' UpdateFailed, which sets the flag again so the whole rebuild is retried on the next
            ' tick.
            needToUpdatePanel = False
        Else
            ' we are cleaning this label to ensure the user get messages 
            If counter > 50 Then
                ToolStripStatusLabel1.Text = ""
            Else
                counter += 1
            End If
        End If
        Exit Sub

UpdateFailed:
        ' The panel is reloaded on the next tick.
        ToolStripStatusLabel1.Text = "Update failed: " & Err.Description
        needToUpdatePanel = True
    End Sub

    ''' <summary>
    ''' Pairs trigger type index 0 with the GPIO panel when no type is chosen, then refreshes the
    ''' condition or event list for the current type.
    ''' </summary>
    Private Sub GoToPageTriggers()
        'Selecciona el tipo trigger por defecto si no hay uno seleccionado
        If lbTriggerType.SelectedIndex < 0 Then
            lbTriggerType.SelectedIndex = 0
            PanelTrigGPIO.BringToFront()
        End If

        UpdateConditionsAndEventsInTriggersList()
    End Sub

    ''' <summary>
    ''' An empty trigger list gets a disabled "None" placeholder; UpdateTriggersOnPanel clears
    ''' lbTAvailable before refilling it, so the placeholder is removed by the next rebuild.
    ''' </summary>
    Private Sub GoToPageConditions()
        If lbTAvailable.Items.Count = 0 Then
            lbTAvailable.Items.Add("None")
            lbTAvailable.Enabled = False
        Else
            lbTAvailable.ClearSelected()
            lbTAvailable.Enabled = True
        End If
    End Sub

    Private Sub GoToPageActions()
        If lbAAvailable.SelectedIndex < 0 Then lbAAvailable.SelectedIndex = 0
        rbOp2Zone.Checked = False
        ' Set to False and then True so that the value changes and rbOp2Zone raises CheckedChanged
        ' even when it was already checked.
        rbOp2Zone.Checked = True
    End Sub

    Private Sub GoToPageEvents()
        ' Each combo that has items but no selection falls back to its first entry; for the two
        ' condition combos that is the "< select one >" placeholder added by
        ' UpdateConditionsOnPanel.
        If cbInConditions.Items.Count > 0 And cbInConditions.SelectedIndex < 0 Then cbInConditions.SelectedIndex = 0
        If cbOutConditions.Items.Count > 0 And cbOutConditions.SelectedIndex < 0 Then cbOutConditions.SelectedIndex = 0
        If cbEventRetType.Items.Count > 0 And cbEventRetType.SelectedIndex < 0 Then cbEventRetType.SelectedIndex = 0
        If cbEventExeMode.Items.Count > 0 And cbEventExeMode.SelectedIndex < 0 Then cbEventExeMode.SelectedIndex = 0
        If cbAAvailable.Items.Count > 0 And cbAAvailable.SelectedIndex < 0 Then cbAAvailable.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Assigning Text inside this handler raises TextChanged, which re-enters it with an empty aux,
    ''' so that pass only refreshes the remaining size and the text colour.
    ''' </summary>
    Private Sub EditExpresion(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtExprBuilding.TextChanged, btnExprReset.Click, btnExprAddNOT.Click, _
    btnExprAddTrigg.Click, btnExprAddAND.Click, btnExprAddOR.Click, btnExprAddBRACKET.Click

        Dim aux As String = ""
        Dim carPos As Integer
        Dim carMove As Integer

        carPos = txtExprBuilding.SelectionStart
        If sender.Equals(btnExprAddTrigg) Then
            If lbTAvailable.Items.Count > 0 And lbTAvailable.SelectedItems.Count > 0 Then
                ' lbTAvailable items are formatted by UpdateTriggersOnPanel as code & ": " & name,
                ' so the first three characters give the trigger code; an item "G05: name" inserts
                ' " G05 ".
                aux = " " + lbTAvailable.SelectedItem.ToString.Substring(0, 3) + " "
                carMove = carPos + aux.Length
            End If
        ElseIf sender.Equals(btnExprAddAND) Then
            aux = " AND "
            carMove = carPos + aux.Length
        ElseIf sender.Equals(btnExprAddOR) Then
            aux = " OR "
            carMove = carPos + aux.Length
        ElseIf sender.Equals(btnExprAddNOT) Then
            aux = " NOT "
            carMove = carPos + aux.Length
        ElseIf sender.Equals(btnExprAddBRACKET) Then
            aux = " (  ) "
            ' The bracket token is six characters long, and subtracting 3 leaves the caret between
            ' the two inner spaces; with the caret at 10, the "(" lands at 11 and the caret moves
            ' to 13.
            carMove = carPos + aux.Length - 3
        ElseIf sender.Equals(btnExprReset) Then
            ' Setting Text re-enters through TextChanged, which recomputes the size and the colour
            ' for the empty expression.
            txtExprBuilding.Text = ""
        End If

        If aux.Length > 0 Then
            txtExprBuilding.Text = txtExprBuilding.Text.Insert(carPos, aux)
            txtExprBuilding.SelectionStart = carMove
        End If

        'Actualiza el tamanyo restante
        txtExprRemainingSize.Text = (64 - ConvertText2Cond(txtExprBuilding.Text).Length).ToString

        ' The remaining size is shown even without a device: it is 64 minus the converted
        ' condition length, so a converted length of 10 shows 54; only the validity colour needs
        ' neo.
        If neo Is Nothing Then Exit Sub
        'Cambia el color del texto del panle de expresiones en funcion de la validez de la Expresion
        If neo.fCheckValidCondition(ConvertText2Cond(txtExprBuilding.Text), False) Then
            txtExprBuilding.ForeColor = Color.Black
        Else
            txtExprBuilding.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Lists each audio record as " id : name", skipping records whose id or name is Nothing, and
    ''' selects the first entry when the array is non-empty.
    ''' </summary>
    Private Sub UpdateMessagesOnPanel()

        cbMsgAvailable.Items.Clear()

        If neo.NeoConfig.audioRecords IsNot Nothing Then
            If neo.NeoConfig.audioRecords.Length > 0 Then
                For Each mess As MELDAREL.Device.NEO240EN.sT_AUDIO_RECORD In neo.NeoConfig.audioRecords
                    If Not mess.id Is Nothing And Not mess.name Is Nothing Then
                        cbMsgAvailable.Items.Add(" " + mess.id + " : " + mess.name)
                    End If
                Next
                cbMsgAvailable.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the free-trigger list from fixed candidates: GPIO inputs G01–G14, ECI general input
    ''' G20 and ECI zonal inputs G21–G28, each dropped when an installed trigger has the same code.
    ''' </summary>
    Private Sub UpdateTriggersOnPanel()

        'Pasos:
        'Rellena lbTrigFreeGPIO con el tipo de trigger seleccionado por defecto que no exista en la lista del dispositivo
        'Rellena lbTAvailable con los triggers se la lista del dispositivo
        'Actualiza el datagrid datagridTriggers

        'Crea la lista de triggers libres
        Dim lstTrigGPIO As ArrayList, libre As Boolean
        Dim t As MELDAREL.Device.NEO240EN.sT_TRIGGER

        lstTrigGPIO = New ArrayList

        lbTrigFreeGPIO.Items.Clear()
        lbTAvailable.ClearSelected()
        lbTAvailable.Items.Clear()

        For i As Byte = 1 To 14
            lstTrigGPIO.Add("   G" & i.ToString("00") & ": GPIO Input #" & i.ToString("00"))
        Next

        For Each strTrig As Object In lstTrigGPIO
            libre = True
            If neo.NeoConfig.events.tInstalled IsNot Nothing Then
                For Each t In neo.NeoConfig.events.tInstalled
                    ' Trim removes the leading spaces so that Substring(0, 3) yields the code; "
                    ' G05: GPIO Input #05" gives "G05".
                    If strTrig.ToString.Trim.Substring(0, 3) = t.code Then
                        libre = False
                        Exit For
                    End If
                Next
            End If
            If libre Then lbTrigFreeGPIO.Items.Add(strTrig)
        Next

        lstTrigGPIO.Clear()

        lstTrigGPIO.Add("   G" & CUShort(20).ToString("00") & ": ECI General Input")
        For i As Byte = 21 To 28
            ' Zonal numbers restart at 1: i = 21 gives "G21: ECI Zonal Input #01" and i = 28 gives
            ' #08.
            lstTrigGPIO.Add("   G" & i.ToString("00") & ": ECI Zonal Input #" & CUShort(i - 20).ToString("00"))
        Next

        For Each strTrig As Object In lstTrigGPIO
            libre = True
            If neo.NeoConfig.events.tInstalled IsNot Nothing Then
                For Each t In neo.NeoConfig.events.tInstalled
                    If strTrig.ToString.Trim.Substring(0, 3) = t.code Then
                        libre = False
                        Exit For
                    End If
                Next
            End If
            If libre Then lbTrigFreeGPIO.Items.Add(strTrig)
        Next
        ' When every candidate is installed, a disabled "None" placeholder stands in for the empty
        ' list.
        If lbTrigFreeGPIO.Items.Count <= 0 Then
            lbTrigFreeGPIO.Items.Add("None")
            lbTrigFreeGPIO.Enabled = False
        Else
            lbTrigFreeGPIO.Enabled = True
        End If

        If neo.NeoConfig.events.tInstalled IsNot Nothing Then
            ' The grid row count is matched to tInstalled: a short grid gets the missing rows
            ' appended, and a long one is cleared and rebuilt, so each trigger below has a row at
            ' its index.
            If datagridTriggers.RowCount < neo.NeoConfig.events.tInstalled.Length Then
                datagridTriggers.Rows.Add(neo.NeoConfig.events.tInstalled.Length - datagridTriggers.RowCount)
            Else
                If datagridTriggers.RowCount > neo.NeoConfig.events.tInstalled.Length Then
                    datagridTriggers.Rows.Clear()
                    datagridTriggers.Rows.Add(neo.NeoConfig.events.tInstalled.Length)
                End If
            End If
            Dim i As UShort = 0, c As Object, aux As String
            For Each t In neo.NeoConfig.events.tInstalled
                c = MELDAREL.Device.NEO240EN.fDecodeTrigger(t)
                ' fDecodeTrigger returns an Object whose info is read late-bound; "none" fills the
                ' column when decoding gives Nothing.
                If c IsNot Nothing Then aux = c.info Else aux = "none"
                datagridTriggers.Rows.Item(i).SetValues(t.id, t.code, t.in_use, t.name, t.desc, aux)
                ' EditExpresion depends on this "code: name" format when it takes the first three
                ' characters.
                lbTAvailable.Items.Add(t.code & ": " & t.name)
                i += 1
            Next
            tChanged = False 'Lista de triggers actualizada
        Else
            ' With no installed triggers the grid is emptied and lbTAvailable stays empty, which
            ' GoToPageConditions turns into its "None" placeholder.
            datagridTriggers.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The list and label are cleared first, so they stay blank whenever the trigger tab is not
    ''' shown, no type is selected or the device is missing or disconnected.
    ''' </summary>
    Private Sub UpdateConditionsAndEventsInTriggersList()
        lbTrigCondOrEvent.Items.Clear()
        labelConditionEventsForTrigger.Text = " "
        If Not (TabControl1.SelectedTab.Equals(TabPageTrig)) Then Exit Sub
        If lbTriggerType.SelectedIndex < 0 Then Exit Sub

        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        ' The second character of the trimmed, upper-cased type text chooses the source: "C" lists
        ' installed conditions, "E" lists installed events, and any other type leaves the list
        ' empty.
        If lbTriggerType.SelectedItem.ToString.Trim.ToUpper.Substring(1, 1) = "C" Then
            labelConditionEventsForTrigger.Text = "Available Conditions"
            If neo.NeoConfig.events.cInstalled IsNot Nothing Then

                lbTrigCondOrEvent.Enabled = True
                For Each c As MELDAREL.Device.NEO240EN.sT_CONDITION In neo.NeoConfig.events.cInstalled
                    ' The id is padded to two digits, so id 7 gives "07: name".
                    lbTrigCondOrEvent.Items.Add(c.id.ToString("00") + ": " + c.name)
                Next
            Else
                lbTrigCondOrEvent.Items.Add("No conditions available")
                lbTrigCondOrEvent.Enabled = False
            End If
        ElseIf lbTriggerType.SelectedItem.ToString.Trim.ToUpper.Substring(1, 1) = "E" Then
            labelConditionEventsForTrigger.Text = "Available Events"
            If neo.NeoConfig.events.eInstalled IsNot Nothing Then
                lbTrigCondOrEvent.Enabled = True
                For Each e As MELDAREL.Device.NEO240EN.sT_EVENT In neo.NeoConfig.events.eInstalled
                    lbTrigCondOrEvent.Items.Add(e.id.ToString("00") + ": " + e.name)
                Next
            Else
                lbTrigCondOrEvent.Items.Add("No events available")
                lbTrigCondOrEvent.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the conditions grid and both condition combos from cInstalled, keeping the earlier
    ''' combo selections where they still fit.
    ''' </summary>
    Private Sub UpdateConditionsOnPanel()
        Dim bool As String, id As UShort
        ' The indices are saved before the combos are cleared, because Clear drops the selection.
        Dim iIn As Integer = cbInConditions.SelectedIndex
        Dim iOut As Integer = cbOutConditions.SelectedIndex

        cbInConditions.Items.Clear()
        ' Item 0 is a placeholder, so condition k of cInstalled ends up at combo index k + 1.
        cbInConditions.Items.Add("< select one >")

        cbOutConditions.Items.Clear()
        cbOutConditions.Items.Add("< select one >")

        If neo.NeoConfig.events.cInstalled IsNot Nothing Then
            If datagridConditions.RowCount < neo.NeoConfig.events.cInstalled.Length Then
                datagridConditions.Rows.Add(neo.NeoConfig.events.cInstalled.Length - datagridConditions.RowCount)
            Else
                If datagridConditions.RowCount > neo.NeoConfig.events.cInstalled.Length Then
                    datagridConditions.Rows.Clear()
                    datagridConditions.Rows.Add(neo.NeoConfig.events.cInstalled.Length)
                End If
            End If

            id = 0
            For Each c As MELDAREL.Device.NEO240EN.sT_CONDITION In neo.NeoConfig.events.cInstalled
                If c.enabled Then bool = "Yes" Else bool = "No"
                datagridConditions.Rows.Item(id).SetValues(c.id.ToString("00"), c.in_use, bool, ConvertCond2Text(c.expr), c.name, c.desc)
                cbInConditions.Items.Add(c.id.ToString("00") + ": " + c.name + " (" + c.desc + ")")
                cbOutConditions.Items.Add(c.id.ToString("00") + ": " + c.name + " (" + c.desc + ")")
                id += 1
            Next

            'Selecciona los items que han sido seleccionados anteriormente si éstos aun existen
            If iIn < cbInConditions.Items.Count And iIn >= 0 Then cbInConditions.SelectedIndex = iIn Else cbInConditions.SelectedIndex = 0
            ' An earlier index 3 with only two conditions (item count 3) is out of range and falls
            ' back to the placeholder at 0.
            If iOut < cbOutConditions.Items.Count And iOut >= 0 Then cbOutConditions.SelectedIndex = iOut Else cbOutConditions.SelectedIndex = 0
        Else
            ' With no conditions, the combos keep only their placeholder and have no selection,
            ' and the grid is emptied.
            datagridConditions.Rows.Clear()
        End If

        ' Runs last so that the trigger tab's condition list matches the conditions just loaded.
        UpdateConditionsAndEventsInTriggersList()
    End Sub

End Class
