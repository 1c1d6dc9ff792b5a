' Edits the CobraNet routing of a NEO240EN device. For each of eight input and eight output ports
' the user picks a slot (eight input slots, four output slots) and a submap position, and sets a
' bundle number for each slot. A timer reads the device's cm2 configuration and fills the controls
' while Automatico is False, so the change handlers, which write straight to the device, do
' nothing during that refresh. The handlers only act once OnShown has set Iniciado and a timer
' tick has finished. The tool buttons send bulk submap, bundle and matrix commands with short
' sleeps between them, and keep the group boxes disabled until they finish.
Imports MELDAREL.Device.NEO240EN

Public Class formCobranetConfig
    Dim neo As MELDAREL.Device.NEO240EN
    ''' <summary>
    ''' Set True at the end of OnShown, after the controls hold their defaults; every handler and
    ''' button returns while it is False.
    ''' </summary>
    Dim Iniciado As Boolean
    ''' <summary>
    ''' False while TimerRefresco_Tick copies device data into the controls, so the SelectedIndex
    ''' and Value changes it causes are not written back to the device. It starts False, so nothing
    ''' is sent before the first complete tick.
    ''' </summary>
    Dim Automatico As Boolean
    ''' <summary>
    ''' Slot selectors, one per input port, in port order. The list position plus one is the port
    ''' number, and the selected index encodes the slot as 8 minus the index. The items are read
    ''' late-bound, which is why members such as SelectedIndex and enabled are reached through
    ''' Object.
    ''' </summary>
    Private inSlots As ArrayList
    Private inSubMaps As ArrayList
    Private outSlots As ArrayList
    Private outSubMaps As ArrayList
    ''' <summary>
    ''' Holds twelve bundle controls: positions 0 to 7 are input slots 1 to 8, and positions 8 to 11
    ''' are output slots 1 to 4.
    ''' </summary>
    Private slotBundles As ArrayList
    ''' <summary>
    ''' Screen position handed in by the caller, used in formLoad to place this window.
    ''' </summary>
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        'Ubicamos la pantalla debajo del padre
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        Dim i As Byte

        MyBase.OnShown(e)

        Dim offsetLabelLetreros As New Point(10, 0), offsetComboLetreros As New Point(0, 10)

        ' The lists are built here rather than in New, so they are Nothing until the form is first
        ' shown.
        inSlots = New ArrayList(New DomainUpDown() {numSlotIn1, numSlotIn2, numSlotIn3, numSlotIn4, numSlotIn5, numSlotIn6, numSlotIn7, numSlotIn8})
        outSlots = New ArrayList(New DomainUpDown() {numSlotOut1, numSlotOut2, numSlotOut3, numSlotOut4, numSlotOut5, numSlotOut6, numSlotOut7, numSlotOut8})

        inSubMaps = New ArrayList(New ComboBox() {comboSubMapIn1, comboSubMapIn2, comboSubMapIn3, comboSubMapIn4, comboSubMapIn5, comboSubMapIn6, comboSubMapIn7, comboSubMapIn8})
        outSubMaps = New ArrayList(New ComboBox() {comboSubMapOut1, comboSubMapOut2, comboSubMapOut3, comboSubMapOut4, comboSubMapOut5, comboSubMapOut6, comboSubMapOut7, comboSubMapOut8})

        slotBundles = New ArrayList(New NumericUpDown() {slotIn1_bundle, slotIn2_bundle, slotIn3_bundle, slotIn4_bundle, slotIn5_bundle, slotIn6_bundle, slotIn7_bundle, slotIn8_bundle, slotOut1_bundle, slotOut2_bundle, slotOut3_bundle, slotOut4_bundle})

        'Iniciamos los valores por defecto
        For i = 0 To inSubMaps.Count - 1
            inSubMaps.Item(i).SelectedIndex = 0
            ' The last entry is the default, which is also what the factory reset restores.
            inSlots.Item(i).SelectedIndex = inSlots.Item(i).Items.Count - 1
            outSubMaps.Item(i).SelectedIndex = 0
            outSlots.Item(i).SelectedIndex = outSlots.Item(i).Items.Count - 1
            ' A submap combo stays disabled until its port has a slot, either chosen by the user
            ' in SlotChanged or found by the timer.
            inSubMaps.Item(i).Enabled = False
            outSubMaps.Item(i).Enabled = False
        Next

        ' The timer is started only after the lists exist, because TimerRefresco_Tick indexes them
        ' without checking.
        Me.Iniciado = True
        TimerRefresco.Start()
    End Sub
    '-------------------------------------------------------------------------------------------
    ' FUNCIONES BASICAS
    '-------------------------------------------------------------------------------------------
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        inSlots = Nothing : inSubMaps = Nothing : outSlots = Nothing : outSubMaps = Nothing
    End Sub

    ''' <summary>
    ''' Handles a port's slot selector. Before the port can move, it removes the port from every
    ''' submap position of every slot on the same side by writing 0 there. It does not program the
    ''' new slot; that happens when a submap position is then picked in SubMapChanged.
    ''' </summary>
    Private Sub SlotChanged(sender As Object, e As EventArgs) Handles numSlotIn1.SelectedItemChanged, numSlotIn2.SelectedItemChanged, numSlotIn3.SelectedItemChanged, numSlotIn4.SelectedItemChanged, numSlotIn5.SelectedItemChanged, numSlotIn6.SelectedItemChanged, numSlotIn7.SelectedItemChanged, numSlotIn8.SelectedItemChanged, numSlotOut1.SelectedItemChanged, numSlotOut2.SelectedItemChanged, numSlotOut3.SelectedItemChanged, numSlotOut4.SelectedItemChanged, numSlotOut5.SelectedItemChanged, numSlotOut6.SelectedItemChanged, numSlotOut7.SelectedItemChanged, numSlotOut8.SelectedItemChanged
        On Error Resume Next
        If Not Iniciado Or Not Automatico Then Exit Sub
        Dim slot As Byte, inOut As Byte
        If inSlots.Contains(sender) Then
            ' The variable named slot is really the port number, taken from the sender's position
            ' in the list.
            slot = inSlots.IndexOf(sender) + 1
            ' This is the chosen slot number. For example, SelectedIndex 6 gives 8 - 6 = 2, which
            ' is slot 2, and the timer's 7 - j mapping gives back the same value.
            inOut = 8 - sender.SelectedIndex
            ' eliminamos la configuración si es que ya estaba en alguna posición el puerto
            For i = 1 To 8
                For z = 1 To 8
                    ' Command arguments are side (1 input, 2 output), slot, submap position and
                    ' value; a value of 0 clears the position.
                    If Me.neo.NeoConfig.cm2.inSlot(i - 1).submap(z - 1) = slot Then neo.foSetCobranetSubmap(1, i, z, 0, False)
                Next
            Next
            'borramos el SubMap para el puerto de la Slot eleminada
            If inOut = 0 Then inSubMaps.Item(slot - 1).enabled = False Else inSubMaps.Item(slot - 1).enabled = True
        ElseIf outSlots.Contains(sender) Then
            slot = outSlots.IndexOf(sender) + 1
            inOut = 4 - sender.SelectedIndex
            ' eliminamos la configuración si es que ya estaba en alguna posición el puerto
            For i = 1 To 4
                For z = 1 To 8
                    If Me.neo.NeoConfig.cm2.outSlot(i - 1).submap(z - 1) = slot Then neo.foSetCobranetSubmap(2, i, z, 0, False)
                Next
            Next
            'borraos el SubMap para el puerto de la Slot eleminada
            If inOut = 0 Then outSubMaps.Item(slot - 1).enabled = False Else outSubMaps.Item(slot - 1).enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Handles a port's submap combo. Combo index k means submap position k, and index 0 is treated
    ''' as position 0. It removes the port from positions in slots 1 up to the selected slot, then
    ''' writes the port number into the chosen slot and position.
    ''' </summary>
    Private Sub SubMapChanged(sender As Object, e As EventArgs) Handles comboSubMapIn1.SelectedIndexChanged, _
                                                                        comboSubMapIn2.SelectedIndexChanged, _
                                                                        comboSubMapIn3.SelectedIndexChanged, _
                                                                        comboSubMapIn4.SelectedIndexChanged, _
                                                                        comboSubMapIn5.SelectedIndexChanged, _
                                                                        comboSubMapIn6.SelectedIndexChanged, _
                                                                        comboSubMapIn7.SelectedIndexChanged, _
                                                                        comboSubMapIn8.SelectedIndexChanged, _
                                                                        comboSubMapOut1.SelectedIndexChanged, _
                                                                        comboSubMapOut2.SelectedIndexChanged, _
                                                                        comboSubMapOut3.SelectedIndexChanged, _
                                                                        comboSubMapOut4.SelectedIndexChanged, _
                                                                        comboSubMapOut5.SelectedIndexChanged, _
                                                                        comboSubMapOut6.SelectedIndexChanged, _
                                                                        comboSubMapOut7.SelectedIndexChanged, _
                                                                        comboSubMapOut8.SelectedIndexChanged
        On Error Resume Next
        If Not Iniciado Or Not Automatico Then Exit Sub
        Dim subM As Byte, slot As Byte, inOut As Byte, tmpDat As Byte
        If inSubMaps.Contains(sender) Then
            inOut = 1
            subM = inSubMaps.IndexOf(sender) + 1
            ' Reads the slot with the same 8 - index (or 4 - index for outputs) encoding that
            ' SlotChanged uses, from the selector paired with this combo.
            slot = 8 - inSlots.Item(subM - 1).SelectedIndex
        ElseIf outSubMaps.Contains(sender) Then
            inOut = 2
            subM = outSubMaps.IndexOf(sender) + 1
            slot = 4 - outSlots.Item(subM - 1).SelectedIndex
        End If

        ' eliminamos la configuración si es que ya estaba en alguna posición el puerto
        For i = 1 To slot
            For z = 1 To 8
                If If(inOut = 1, Me.neo.NeoConfig.cm2.inSlot, Me.neo.NeoConfig.cm2.outSlot)(i - 1).submap(z - 1) = subM Then neo.foSetCobranetSubmap(inOut, i, z, 0, False)
            Next
        Next

        ' SelectedIndex is -1 when the combo is cleared, and that case is sent as position 0.
        If sender.SelectedIndex >= 0 Then tmpDat = sender.SelectedIndex Else tmpDat = 0
        'Realizamos la programación
        neo.foSetCobranetSubmap(inOut, slot, tmpDat, subM, False)
    End Sub

    ''' <summary>
    ''' Sends a slot's bundle number. Example: slotOut2_bundle is at position 9, so num is 10, which
    ''' gives output side 2 and slot 10 - 8 = 2.
    ''' </summary>
    Private Sub slot_bundle_ValueChanged(sender As Object, e As EventArgs) Handles slotOut4_bundle.ValueChanged, slotOut3_bundle.ValueChanged, slotOut2_bundle.ValueChanged, slotOut1_bundle.ValueChanged, slotIn8_bundle.ValueChanged, slotIn7_bundle.ValueChanged, slotIn6_bundle.ValueChanged, slotIn5_bundle.ValueChanged, slotIn4_bundle.ValueChanged, slotIn3_bundle.ValueChanged, slotIn2_bundle.ValueChanged, slotIn1_bundle.ValueChanged
        On Error Resume Next
        If Not Iniciado Or Not Automatico Then Exit Sub
        Dim inOut As Byte
        Dim num As Byte = slotBundles.IndexOf(sender) + 1
        Dim slot As Byte
        If num >= 1 And num <= 8 Then
            slot = num
            inOut = 1
        Else
            slot = num - 8
            inOut = 2
        End If
        neo.foSetCobranetBundle(inOut, slot, sender.Value, False)
    End Sub

    ''' <summary>
    ''' Loads a test pattern: input and output slot 1 carry ports 1 to 8 in submap positions 1 to 8,
    ''' with bundle 201 for input slot 1 and bundle 200 for output slot 1.
    ''' </summary>
    Private Sub btnTESTconfig_Click(sender As Object, e As EventArgs) Handles btnTESTconfig.Click
        Dim i As Integer
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor
            DisableElementsOnPanel()

            ' In
            For i = 1 To 8
                neo.foSetCobranetSubmap(1, 1, i, i, True)
                ' A 2 ms pause separates each device command from the next.
                System.Threading.Thread.Sleep(2)
                ' Out
                neo.foSetCobranetSubmap(2, 1, i, i, True)
                System.Threading.Thread.Sleep(2)
            Next
            neo.foSetCobranetBundle(1, 1, 201, True)
            System.Threading.Thread.Sleep(2)
            neo.foSetCobranetBundle(2, 1, 200, True)
            System.Threading.Thread.Sleep(2)

        Finally
            ' Runs in Finally so the panel is re-enabled and the cursor restored even when a
            ' command throws.
            EnableElementsOnPanel()
            Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Clears submap positions 1 to 8 of input and output slot 1 only, sets all twelve bundles to
    ''' 0, then resets every slot selector to its last entry.
    ''' </summary>
    Private Sub btnFACTORYconfig_Click(sender As Object, e As EventArgs) Handles btnFACTORYconfig.Click
        Dim i, b, j As Integer
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor
            DisableElementsOnPanel()

            'SUBMAPS
            For i = 1 To 8
                neo.foSetCobranetSubmap(1, 1, i, 0, True)
                System.Threading.Thread.Sleep(2)
                neo.foSetCobranetSubmap(2, 1, i, 0, True)
                System.Threading.Thread.Sleep(2)
            Next

            'BUNDLES
            For b = 1 To 8
                neo.foSetCobranetBundle(1, b, 0, True)
                System.Threading.Thread.Sleep(2)
            Next
            For b = 1 To 4
                neo.foSetCobranetBundle(2, b, 0, True)
                System.Threading.Thread.Sleep(2)
            Next

            ' The selectors change here while Automatico may still be True, so SlotChanged can
            ' fire for each one and send its own clearing writes and combo updates.
            For j = 1 To inSlots.Count
                inSlots.Item(j - 1).SelectedIndex = inSlots.Item(j - 1).Items.Count - 1
            Next
            For j = 1 To outSlots.Count
                outSlots.Item(j - 1).SelectedIndex = outSlots.Item(j - 1).Items.Count - 1
            Next

        Finally
            EnableElementsOnPanel()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends foSetMatrix(0, i) for the eight matrix entries. After a longer 25 ms wait, it sends
    ''' each zone's stored source back to the device.
    ''' </summary>
    Private Sub btnClearCobranetRouting_Click(sender As Object, e As EventArgs) Handles btnClearCobranetRouting.Click
        If Me.Iniciado = False Then Exit Sub
        If Me.neo Is Nothing Then Exit Sub
        If Not Me.neo.Connected Then Exit Sub

        Try
            ' Indicamos que estamos programando
            Cursor = Cursors.WaitCursor
            DisableElementsOnPanel()
            Dim i As Integer
            For i = 1 To 8
                neo.foSetMatrix(0, i, False)
                System.Threading.Thread.Sleep(5)
            Next
            Threading.Thread.Sleep(25)

            ' Zone data may be absent, and the zone step is skipped when it is.
            If neo.NeoConfig.zm.zones IsNot Nothing Then
                For Each z In neo.NeoConfig.zm.zones
                    neo.foSetZoneRoute(z.id, z.source, False)
                    Threading.Thread.Sleep(5)

                Next
            End If

        Finally
            EnableElementsOnPanel()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRouteAllCobranets_Click(sender As Object, e As EventArgs) Handles btnRouteAllCobranets.Click
        Dim i As Integer

        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor
            DisableElementsOnPanel()

            For i = 1 To 8
                ' Maps entry i to i + 8; for example, i = 1 sends (9, 1) and i = 8 sends (16, 8).
                neo.foSetMatrix(i + 8, i, True)
                System.Threading.Thread.Sleep(5)
            Next
        Finally
            EnableElementsOnPanel()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DisableElementsOnPanel()
        Me.GroupBoxInputs.Enabled = False
        Me.GroupBoxOutputs.Enabled = False
        Me.GroupBoxSlots.Enabled = False
        Me.GroupBoxTools.Enabled = False
    End Sub

    Private Sub EnableElementsOnPanel()
        Me.GroupBoxInputs.Enabled = True
        Me.GroupBoxOutputs.Enabled = True
        Me.GroupBoxSlots.Enabled = True
        Me.GroupBoxTools.Enabled = True
    End Sub


    ''' <summary>
    ''' Copies the device configuration into the controls on every tick, but only when the CONFIG
    ''' data is current and the device is connected.
    ''' </summary>
    Private Sub TimerRefresco_Tick(sender As Object, e As EventArgs) Handles TimerRefresco.Tick
        Dim i, j As Byte
        If neo Is Nothing Then Exit Sub
        If Not neo.OnDate(NEO_DATA_VERSIONS.CONFIG) Or Not neo.Connected Then Exit Sub
        'No hacemos ningún evento de los combos, porque estamos cambiando datos automaticament
        Automatico = False

        ' The tool buttons are shown only when deviceInfo reports master and etxFwVer is below
        ' 122.
        GroupBoxTools.Visible = (neo.NeoConfig.deviceInfo.master And neo.NeoConfig.deviceInfo.etxFwVer < 122)

        'Buscaos los puertos CobraNET
        For i = 1 To 8
            For j = 0 To 7
                ' Searches input slots 0 to 7 for the first one whose submap array contains port
                ' i.
                If neo.NeoConfig.cm2.inSlot(j).submap.Contains(i) Then
                    ' Slot index j is stored as selector index 7 - j. For example, port 3 found in
                    ' inSlot(1).submap(4) gives selector index 6 and combo index 5.
                    inSlots.Item(i - 1).SelectedIndex = 7 - j
                    inSubMaps.Item(i - 1).SelectedIndex = Array.IndexOf(neo.NeoConfig.cm2.inSlot(j).submap, i) + 1
                    inSubMaps.Item(i - 1).enabled = True
                    Exit For
                End If
            Next
            ' If no slot matched, the For loop has run past its end, so j is 8; this is how the
            ' not-found case is detected.
            If j > 7 Then
                'Si es que no lo encuentra lo reseteamos
                inSubMaps.Item(i - 1).SelectedIndex = 0
            End If
        Next

        For i = 1 To 8
            For j = 0 To 3
                If neo.NeoConfig.cm2.outSlot(j).submap.Contains(i) Then
                    Me.outSlots(i - 1).SelectedIndex = 3 - j
                    outSubMaps.Item(i - 1).SelectedIndex = Array.IndexOf(neo.NeoConfig.cm2.outSlot(j).submap, i) + 1
                    outSubMaps.Item(i - 1).enabled = True
                    Exit For
                End If
            Next
            ' The same check as for inputs: j reaches 4 only when no output slot holds the port.
            If j > 3 Then
                'Si es que no lo encuentra lo reseteamos
                Me.outSubMaps.Item(i - 1).SelectedIndex = 0
            End If
        Next

        ' bundle_addr of input slots 0 to 7 goes to positions 0 to 7, and that of output slots 0
        ' to 3 to positions 8 to 11.
        For j = 0 To 7
            slotBundles.Item(j).value = neo.NeoConfig.cm2.inSlot(j).bundle_addr
        Next
        For j = 0 To 3
            slotBundles.Item(j + 8).value = neo.NeoConfig.cm2.outSlot(j).bundle_addr
        Next
        ' Turned back on only after every control is filled, so user edits made after the refresh
        ' are sent to the device again.
        Me.Automatico = True
    End Sub


End Class
