' Runs the events form's file, list and context-menu commands against the device object held in
' neo. Export, import and the test encoding each return early when neo is missing or disconnected,
' and otherwise pass a path chosen in a .bin file dialog to neo. The action-sequence list box is
' edited locally and renumbered after every menu choice. The shared grid context menu is shaped on
' opening by the active tab and, on click, sends a cell value of that tab's selected row to neo.
' The text helpers swap condition operators between words and symbols and turn separated hex text
' into bytes.
Imports System.IO
Imports System.ComponentModel

Partial Public Class formEvents
    Inherits System.Windows.Forms.Form


    'BTN IMPORT==========================================================================
    Private Sub btnExportEvents_Click(sender As Object, e As EventArgs) Handles btnExportEvents.Click
        Dim saver As SaveFileDialog
        If neo Is Nothing Then Return
        If neo.Connected = False Then Return
        ' The dialog opens in events_working_path with an empty name and lists only .bin files,
        ' and the export runs only when the user confirms with OK.
        saver = New SaveFileDialog With {.FileName = String.Empty, .InitialDirectory = events_working_path, .Filter = "Binary files (*.bin)|*.bin"}
        If saver.ShowDialog() = DialogResult.OK Then

            neo.foExportEventConfiguration(saver.FileName)
        End If
    End Sub

    Private Sub btnImportEvents_Click(sender As Object, e As EventArgs) Handles btnImportEvents.Click
        Dim opener As OpenFileDialog
        If neo Is Nothing Then Return
        If neo.Connected = False Then Return
        opener = New OpenFileDialog With {.FileName = String.Empty, .InitialDirectory = events_working_path, .Filter = "Binary files (*.bin)|*.bin"}
        If opener.ShowDialog() = DialogResult.OK Then


            ' neo validates the file before the overwrite prompt is shown, so only files it
            ' accepts reach the confirmation, and Cancel leaves the existing events untouched.
            If neo.CheckValidExportedEventsFile(opener.FileName) Then
                If System.Windows.Forms.MessageBox.Show("You are about to overwrite all existing events with new configuration file. Confirm?", "Events Configuration Import", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    neo.foImportEventConfiguration(opener.FileName)
                End If
            Else
                MessageBox.Show("Invalid events file", "File error", MessageBoxButtons.OK)
            End If

        End If
    End Sub

    Private Sub btnQueueAction_Click(sender As Object, e As EventArgs) Handles btnQueueAction.Click
        Dim aux As Int32
        If cbAAvailable.Items.Count = 0 Then Return
        If cbAAvailable.SelectedIndex < 0 Then Return
        ' The new entry's number is one past the current count, so a third queued action reads
        ' "3º: name"; the colon after the number is what the renumbering in the action-list menu
        ' relies on.
        aux = lbActionsSequence.Items.Count + 1
        lbActionsSequence.Items.Add(aux.ToString & "º: " + cbAAvailable.SelectedItem)
    End Sub


    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuActionList.ItemClicked
        Dim texto As String, aux As Int32
        If lbActionsSequence.Items.Count = 0 Then Return
        texto = e.ClickedItem.ToString
        ' Menu entries are matched by position through their text: item 0 moves up, 1 moves down,
        ' 2 removes, 3 clears, so reordering ContextMenuActionList changes which branch runs.
        If texto = ContextMenuActionList.Items(0).ToString Then
            If lbActionsSequence.SelectedIndex < 0 Then Return
            If lbActionsSequence.Items.Count > 1 And lbActionsSequence.SelectedIndex > 0 Then 'more than one location left, ok
                aux = lbActionsSequence.SelectedIndex - 1
                ' Inserting one slot above pushes the original down. With A,B,C and B selected the
                ' list becomes B,A,B,C, and the RemoveAt below removes the original, now at aux + 2.
                lbActionsSequence.Items.Insert(aux, lbActionsSequence.SelectedItem)
                lbActionsSequence.Items.RemoveAt(aux + 2)
                lbActionsSequence.SelectedIndex = aux
            End If
        ElseIf texto = ContextMenuActionList.Items(1).ToString Then
            If lbActionsSequence.SelectedIndex < 0 Then Return
            If lbActionsSequence.Items.Count > 1 And lbActionsSequence.SelectedIndex < lbActionsSequence.Items.Count - 1 Then 'more than one location left, ok
                ' The copy goes two slots below, and the original keeps the selected index because
                ' the insert lands after it. With A,B,C and A selected the list becomes A,B,A,C,
                ' then B,A,C, and the selection moves to 1.
                aux = lbActionsSequence.SelectedIndex + 2
                lbActionsSequence.Items.Insert(aux, lbActionsSequence.SelectedItem)
                lbActionsSequence.Items.RemoveAt(lbActionsSequence.SelectedIndex)
                lbActionsSequence.SelectedIndex = aux - 1
            End If
        ElseIf texto = ContextMenuActionList.Items(2).ToString Then
            If lbActionsSequence.SelectedIndex < 0 Then Return
            lbActionsSequence.Items.RemoveAt(lbActionsSequence.SelectedIndex)
        ElseIf texto = ContextMenuActionList.Items(3).ToString Then
            lbActionsSequence.Items.Clear()
        End If

        ' Everything before the first colon is replaced by the new position, so "3º: X" now first
        ' becomes "1º: X". This runs after every menu choice, even one that changed nothing.
        For aux = 1 To lbActionsSequence.Items.Count
            texto = lbActionsSequence.Items(aux - 1)
            texto = texto.Substring(texto.IndexOf(":"))
            texto = aux.ToString + "º" + texto
            lbActionsSequence.Items(aux - 1) = texto
        Next aux
    End Sub

#Region "COMMON EVENTS RELATED CONTEXT MENU"
    Private Sub CommonContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles CommonContextMenuStrip.Opening
        ' The menu is cancelled when the active tab's grid has no rows. Clear and Clear All
        ' visibility is never set here. Tab 0 and tab 2 hide all four extra items, tab 1 shows
        ' only Enable and Disable, and any other index shows all four.
        If TabControl1.SelectedIndex = 0 Then
            If datagridTriggers.Rows Is Nothing Then
                e.Cancel = True
            ElseIf datagridTriggers.Rows.Count <= 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
                ToolStripMenuItemEnable.Visible = False
                ToolStripMenuItemDisable.Visible = False
                ToolStripMenuItemLaunch.Visible = False
                ToolStripMenuItemStop.Visible = False
            End If
        ElseIf TabControl1.SelectedIndex = 1 Then
            If datagridConditions.Rows Is Nothing Then
                e.Cancel = True
            ElseIf datagridConditions.Rows.Count <= 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
                ToolStripMenuItemEnable.Visible = True
                ToolStripMenuItemDisable.Visible = True
                ToolStripMenuItemLaunch.Visible = False
                ToolStripMenuItemStop.Visible = False
            End If
        ElseIf TabControl1.SelectedIndex = 2 Then
            If datagridActions.Rows Is Nothing Then
                e.Cancel = True
            ElseIf datagridActions.Rows.Count <= 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
                ToolStripMenuItemEnable.Visible = False
                ToolStripMenuItemDisable.Visible = False
                ToolStripMenuItemLaunch.Visible = False
                ToolStripMenuItemStop.Visible = False
            End If
        Else
            If datagridEvents.Rows Is Nothing Then
                e.Cancel = True
            ElseIf datagridEvents.Rows.Count <= 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
                ToolStripMenuItemEnable.Visible = True
                ToolStripMenuItemDisable.Visible = True
                ToolStripMenuItemLaunch.Visible = True
                ToolStripMenuItemStop.Visible = True
            End If
        End If

    End Sub
    Private Sub CommonContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles CommonContextMenuStrip.ItemClicked
        Dim aux As Byte
        If neo Is Nothing Then Return
        If Not neo.Connected Then Return
        ' Every tab branch needs a selected row and a non-null installed array in
        ' neo.NeoConfig.events; a clicked item not listed in a branch does nothing.
        If TabControl1.SelectedIndex = 0 Then
            If datagridTriggers.SelectedRows Is Nothing Then Return
            If datagridTriggers.SelectedRows.Count <= 0 Then Return
            If datagridTriggers.Rows.Count <= 0 Then Return
            If neo.NeoConfig.events.tInstalled Is Nothing Then Return
            If e.ClickedItem.Equals(ToolStripMenuItemClear) Then
                ' Triggers are identified by the selected row's second cell, while conditions,
                ' actions and events use the first.
                neo.foSetClearTrigger(datagridTriggers.SelectedRows.Item(0).Cells(1).Value)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClearAll) Then
                neo.foSetClearAllTriggers()
            End If
        ElseIf TabControl1.SelectedIndex = 1 Then
            If datagridConditions.SelectedRows Is Nothing Then Return
            If datagridConditions.SelectedRows.Count <= 0 Then Return
            If datagridConditions.Rows.Count <= 0 Then Return
            If neo.NeoConfig.events.cInstalled Is Nothing Then Return
            ' aux is a Byte, so the cell value is converted implicitly and a value outside 0 to
            ' 255 raises an OverflowException.
            aux = datagridConditions.SelectedRows.Item(0).Cells(0).Value
            If e.ClickedItem.Equals(ToolStripMenuItemEnable) Then
                neo.foSetConditionEnable(True, aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemDisable) Then
                neo.foSetConditionEnable(False, aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClear) Then
                neo.foSetClearCondition(aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClearAll) Then
                neo.foSetClearAllConditions()
            End If
        ElseIf TabControl1.SelectedIndex = 2 Then
            If datagridActions.SelectedRows Is Nothing Then Return
            If datagridActions.SelectedRows.Count <= 0 Then Return
            If datagridActions.Rows.Count <= 0 Then Return
            If neo.NeoConfig.events.aInstalled Is Nothing Then Return
            aux = datagridActions.SelectedRows.Item(0).Cells(0).Value
            If e.ClickedItem.Equals(ToolStripMenuItemClear) Then
                neo.foSetClearAction(aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClearAll) Then
                neo.foSetClearAllActions()
            End If
        ElseIf TabControl1.SelectedIndex = 3 Then
            If datagridEvents.SelectedRows Is Nothing Then Return
            If datagridEvents.SelectedRows.Count <= 0 Then Return
            If datagridEvents.Rows.Count <= 0 Then Return
            If neo.NeoConfig.events.eInstalled Is Nothing Then Return
            aux = datagridEvents.SelectedRows.Item(0).Cells(0).Value
            If e.ClickedItem.Equals(ToolStripMenuItemEnable) Then
                neo.foSetEventEnable(True, aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemDisable) Then
                neo.foSetEventEnable(False, aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemLaunch) Then
                neo.foSetEventLaunch(aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemStop) Then
                neo.foSetEventKill(aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClear) Then
                neo.foSetClearEvent(aux)
            ElseIf e.ClickedItem.Equals(ToolStripMenuItemClearAll) Then
                neo.foSetClearAllEvents()
            End If
        End If

    End Sub
    Private Sub datagridEvents_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles datagridEvents.MouseDoubleClick
        Dim aux As Byte
        If neo Is Nothing Then Return
        If neo.Connected = False Then Return
        If datagridEvents.SelectedRows Is Nothing Then Return
        If datagridEvents.SelectedRows.Count <= 0 Then Return
        If datagridEvents.Rows.Count <= 0 Then Return
        If neo.NeoConfig.events.eInstalled Is Nothing Then Return
        aux = datagridEvents.SelectedRows.Item(0).Cells(0).Value
        ' A double click toggles the event: it is launched when nothing is running or its id is
        ' not in eInExecution, and killed otherwise.
        If neo.NeoConfig.events.eInExecution Is Nothing Then
            neo.foSetEventLaunch(aux)
        ElseIf Array.IndexOf(Of Byte)(neo.NeoConfig.events.eInExecution, aux) < 0 Then
            neo.foSetEventLaunch(aux)
        Else
            neo.foSetEventKill(aux)
        End If

    End Sub
#End Region

    Private Sub btnTEST_Encoder_Click(sender As Object, e As EventArgs) Handles btnTEST_Encoder.Click
        Dim aux As Collection, finestra As SaveFileDialog
        If neo Is Nothing Then Return
        If neo.Connected = False Then Return
        finestra = New SaveFileDialog With {.FileName = String.Empty, .InitialDirectory = events_working_path, .Filter = "Binary files (*.bin)|*.bin"}
        ' Setting FileName after the initializer replaces the empty name, so the dialog proposes
        ' eventTest.bin.
        finestra.FileName = "eventTest.bin"
        If finestra.ShowDialog() = DialogResult.OK Then
            ' The whole current event configuration is encoded into the chosen file, and the
            ' returned collection's "state" entry is compared with NEO_RESULT_OK.
            aux = neo.fEncodeEventManager(neo.NeoConfig.events, finestra.FileName)
            If aux.Item("state") = MELDAREL.Device.NEO240EN.NEO_RESULT.NEO_RESULT_OK Then
            End If

        End If
    End Sub

#Region "TEXT PARSERS"

    Private Function ConvertText2Cond(txt As String) As String
        If Not txt Is Nothing Then
            txt = txt.Trim
            ' Replacements are case-sensitive and also match inside longer words. "A AND NOT B"
            ' becomes "A & ! B" here and "A&!B" once the spaces are removed.
            txt = txt.Replace("AND", "&")
            txt = txt.Replace("OR", "|")
            txt = txt.Replace("NOT", "!")
            ' Scanning from the end means each Remove only shifts characters that were already
            ' visited.
            For aux As Int32 = txt.Length - 1 To 0 Step -1
                If txt.Chars(aux) = " " Then txt = txt.Remove(aux, 1)
            Next
        End If
        Return txt
    End Function


    Private Function ConvertCond2Text(txt As String) As String
        If Not txt Is Nothing Then
            txt = txt.Trim
            ' Operators and parentheses are padded with spaces. "(A|B)&!C" becomes " ( A OR B )
            ' AND NOT C" after the collapsing below. The Trim runs before the padding, so a
            ' leading or trailing space can remain.
            txt = txt.Replace("&", " AND ")
            txt = txt.Replace("|", " OR ")
            txt = txt.Replace("!", " NOT ")
            txt = txt.Replace("(", " ( ")
            txt = txt.Replace(")", " ) ")
            ' Padding adjacent symbols produces double spaces, as in " AND  NOT ", and this pass
            ' reduces them to one.
            txt = txt.Replace("  ", " ")
            txt = txt.Replace("   ", " ")
        End If
        Return txt
    End Function

    Private Function CheckTextIsValidHexCodes(txt As String) As Boolean
        Dim aux As String, res As Boolean
        aux = " ,;.:-0123456789abcdefABCDEF"
        res = False
        If Not txt Is Nothing Then
            For Each c As Char In txt
                ' res records any character outside the allowed set. The function therefore
                ' returns True for Nothing and for an empty string, and accepts lowercase digits.
                If aux.IndexOf(c) < 0 Then res = True
            Next
        End If
        Return Not res
    End Function

    Private Function ConvertHexCodes2Bytes(txt As String) As Byte()
        Dim alf As String = " ,;.:-", aux As String, digits As String, ah As UInt16, aq As UInt16
        Dim bytes As Byte()
        alf = " ,;.:-"
        digits = "0123456789ABCDEF"
        bytes = Nothing
        aux = ""
        If txt Is Nothing Then Return Nothing
        'CHECK VALID FORMAT STRING HERE
        If Not CheckTextIsValidHexCodes(txt) Then Return Nothing
        ' Uppercasing lets the digits string below map a..f to the values 10..15.
        txt = txt.ToUpper

        ' Each pass handles the text up to the first separator. A leading separator is dropped,
        ' and an odd-length token gets a "0" prepended before the next pass, so "A,1f2" becomes
        ' "0A" and then "01F2", giving 0A01F2 in aux.
        Do While txt <> ""
            If txt.IndexOfAny(alf) >= 0 Then
                ah = txt.IndexOfAny(alf)
            Else
                ah = txt.Length
            End If
            If ah = 0 Then
                txt = txt.Substring(1)
            ElseIf ah Mod 2 > 0 Then
                txt = "0" + txt
            Else
                aux = aux & txt.Substring(0, ah)
                If ah = txt.Length Then
                    ' VB compares Nothing as equal to "", so this ends the loop.
                    txt = Nothing
                Else
                    txt = txt.Substring(ah + 1)
                End If
            End If
        Loop
        If aux <> "" Then
            ' Every token appended to aux has even length, so the division is exact. "0A01F2"
            ' yields three bytes: 0x0A, 0x01 and 0xF2. Input holding only separators leaves aux
            ' empty, and the function returns Nothing.
            ReDim bytes(((aux.Length / 2) - 1))
            For ah = 0 To aux.Length - 1
                aq = ah / 2
                ' The high nibble is at most 15 × 16 = 240 and the added low nibble at most 15, so
                ' the sum fits a Byte.
                bytes(aq) = (16 * digits.IndexOf(aux(ah)))
                bytes(aq) = bytes(aq) + digits.IndexOf(aux(ah + 1))
                ' This manual increment plus the loop's own step advances ah by two, one hex pair
                ' per byte, and keeps ah even so aq = ah / 2 is exact.
                ah = ah + 1
            Next
        End If
        Return bytes
    End Function

#End Region

End Class
