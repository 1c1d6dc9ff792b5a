' Lets the user view and edit the 16 GPIO pins, the 8 override zones and the 10 CIE inputs of the
' connected neo device. Clicking a pin's value label flips its output level and sends that pin's
' direction and value, and the two bulk buttons send all 16 pins as inputs or outputs with value
' 0. A timer tick redraws every pin, zone, override status and CIE input from neo.NeoConfig.gpio,
' but only when the device's GPIO data version changes. Automatico is the shared guard: it is set
' while code writes the zone controls so the zone handler sends only user edits. The override test
' buttons only toggle bits in override_test_values and update their captions.
Partial Public Class formGPIO
    Inherits System.Windows.Forms.Form

    '#one time 

    '#config

    Private Sub GPIO_Pin_Value_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelVal7.Click, labelVal8.Click, labelVal9.Click, labelVal12.Click, labelVal11.Click, labelVal10.Click, labelVal13.Click, labelVal16.Click, labelVal15.Click, labelVal14.Click, labelVal2.Click, labelVal3.Click, labelVal4.Click, labelVal1.Click, labelVal5.Click, labelVal6.Click
        ' The label's position in labelsVal plus one gives the 1-based pin number, e.g. index 0 is
        ' pin 1.
        Dim dPin As Byte = labelsVal.IndexOf(sender) + 1
        Dim dIn As Byte
        Dim dValue As Byte
        ' The direction comes from the label's text as displayed, so it matches what the user
        ' sees; 1 means input.
        If (labelsDir.Item(dPin - 1).Text = textoIn) Then
            dIn = 1
        Else
            dIn = 0
        End If
        ' Any text other than textoHigh counts as low and toggles to high. The label changes
        ' before anything is sent, so while disconnected only the display changes.
        If (sender.Text = textoHigh) Then
            dValue = 0
            labelsVal(dPin - 1).Text = textoLow
            labelsVal(dPin - 1).ForeColor = textoLowColor
        Else
            dValue = 1
            labelsVal(dPin - 1).Text = textoHigh
            labelsVal(dPin - 1).ForeColor = textoHighColor
        End If
        If neo IsNot Nothing AndAlso neo.Connected Then neo.foSetGPIOPinConfig(dPin, dIn, dValue, False)
    End Sub

    ''' <summary>
    ''' Handles all eight zone spinners and sends only the one that raised the event.
    ''' </summary>
    Private Sub numOv1Zone_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numOv8Zone.ValueChanged, numOv7Zone.ValueChanged, numOv6Zone.ValueChanged, numOv4Zone.ValueChanged, numOv5Zone.ValueChanged, numOv3Zone.ValueChanged, numOv2Zone.ValueChanged, numOv1Zone.ValueChanged
        If (neo Is Nothing) Then Return
        ' Returns while Automatico is set, so values written by the timer redraw are not sent
        ' straight back to the device.
        If (Not Iniciado Or Automatico) Then Return
        If (Not (neo.Connected)) Then Return
        For i = 0 To 7
            If (sender.Equals(ovZones(i))) Then
                ' The zone number is the spinner's index plus one, e.g. ovZones(2) is sent as zone
                ' 3, with its value narrowed to UShort.
                neo.foSetOvZoneAssignation(CByte(i + 1), CUShort(ovZones(i).Value))
                Exit For
            End If
        Next
    End Sub
    Private Sub ChangeAllGpioConfig(sender As Object, e As EventArgs) Handles btnAllGpioOutputs.Click, btnAllGpioInputs.Click
        Dim io As Byte
        If (Not Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (Not (neo.Connected)) Then Return
        Try
            ' The group is disabled and a wait cursor shown for the whole loop, and the Finally
            ' block restores both even if a send throws.
            Me.GroupBoxGPIO.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            If (sender.Equals(btnAllGpioInputs)) Then
                io = 1
            Else
                io = 0
            End If
            ' Automatico is held for the loop so zone spinners do not send while pins are
            ' rewritten.
            Automatico = True
            For pin = 1 To 16
                ' Every pin gets value 0 whichever button was pressed, and the 10 ms pause runs on
                ' the UI thread, about 160 ms for all 16 pins.
                neo.foSetGPIOPinConfig(CByte(pin), io, 0, False)
                System.Threading.Thread.Sleep(10)
            Next
        Finally
            Automatico = False
            Me.GroupBoxGPIO.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' Refresca en pantalla la configuracion y el estado de los GPIOs, overrides y entradas CIE
    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick
        If (Not Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (Not (neo.Connected)) Then Return
        ' The tick does nothing while neo.OnDate reports false for the GPIO data version.
        If (Not neo.OnDate(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION)) Then Return
        ' Redrawn only when the unit's GPIO data changes, so a zone being typed is not overwritten.
        Static drawnVersion As Integer = -1
        Dim gpioVersion As Integer = neo.pvdll(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION)
        If (gpioVersion = drawnVersion) Then Return
        drawnVersion = gpioVersion
        With neo.NeoConfig.gpio
            ' Automatico keeps the zone handler from sending back the values shown here.
            Automatico = True
            For i = 0 To 15
                ' A pinDir of 1 shows as input, and any other value shows as output; pinValue
                ' follows the same 1-or-else rule for high and low.
                labelsDir(i).Text = If(.pinDir(i) = 1, textoIn, textoOut)
                labelsDir(i).ForeColor = If(.pinDir(i) = 1, textoInColor, textoOutColor)
                labelsVal(i).Text = If(.pinValue(i) = 1, textoHigh, textoLow)
                labelsVal(i).ForeColor = If(.pinValue(i) = 1, textoHighColor, textoLowColor)
                ' The read-back level is shown only as the letters H or L, with no color.
                labelsRead(i).Text = If(.pinRead(i) = 1, "H", "L")
            Next
            For i = 0 To 7
                ' Setting Value can raise the zone ValueChanged handler, which the Automatico flag
                ' above silences.
                ovZones(i).Value = .ovZone(i)
                labelsOverride(i).Text = If(.ovStatus(i), "H", "L")
            Next
            For i = 0 To 9
                labelsCieZxStatus(i).Text = GetCieStatusText(.cieStatus(i))
                labelsCieZxStatus(i).ForeColor = GetCieStatusColor(.cieStatus(i))
                ' The raw status code is shown next to its text, so codes without a name still
                ' show a number.
                labelsCieZxValues(i).Text = .cieStatus(i).ToString
            Next
            Automatico = False
        End With
    End Sub

    ''' <summary>
    ''' Maps CIE status codes 0 to 4 and 255 to text, and every other code gives "Unknown".
    ''' </summary>
    Private Function GetCieStatusText(ByVal status As Byte) As String
        Dim dtext As String = "Unknown"
        Select Case (status)
            Case 0
                dtext = "Disabled"
            Case 3
                dtext = "Open Circuit"
            Case 255
                dtext = "Read Error"
            Case 4
                dtext = "Short Circuit"
            Case 1
                dtext = "Switch OFF"
            Case 2
                dtext = "Switch ON"
            Case Else
                'do nada
        End Select
        Return dtext
    End Function
    ''' <summary>
    ''' Uses the same codes as GetCieStatusText: circuit faults are red, disabled and read error
    ''' brown, switch states green, and unknown codes black.
    ''' </summary>
    Private Function GetCieStatusColor(ByVal status As Byte) As System.Drawing.Color
        Dim dcolor As System.Drawing.Color = Color.Black
        Select Case (status)
            Case 0
                dcolor = Color.Brown
            Case 3
                dcolor = Color.Red
            Case 255
                dcolor = Color.Brown
            Case 4
                dcolor = Color.Red
            Case 1
                dcolor = Color.DarkGreen
            Case 2
                dcolor = Color.Green
            Case Else
                'do nada
        End Select
        Return dcolor
    End Function


    'variable para almacenar el valor de los pines para el ov-test

    Private Sub ovTest1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ovTest8.Click, ovTest7.Click, ovTest6.Click, ovTest5.Click, ovTest4.Click, ovTest3.Click, ovTest2.Click, ovTest1.Click
        If (Not Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (Not (neo.Connected)) Then Return
        If (Not (checkOvTestActive.Checked)) Then Return

        ' Each test button owns one bit, from ovTest1 at bit 0 (1) to ovTest8 at bit 7 (128).
        Dim pin_mask As Byte
        If (sender.Equals(ovTest1)) Then pin_mask = 1
        If (sender.Equals(ovTest2)) Then pin_mask = 2
        If (sender.Equals(ovTest3)) Then pin_mask = 4
        If (sender.Equals(ovTest4)) Then pin_mask = 8
        If (sender.Equals(ovTest5)) Then pin_mask = 16
        If (sender.Equals(ovTest6)) Then pin_mask = 32
        If (sender.Equals(ovTest7)) Then pin_mask = 64
        If (sender.Equals(ovTest8)) Then pin_mask = 128

        ' Xor flips only this button's bit, e.g. 5 (buttons 1 and 3 on) becomes 7 when ovTest2 is
        ' clicked.
        override_test_values = override_test_values Xor pin_mask
        ' The And leaves a nonzero value only when the bit is now set, which VB reads as True.
        If (override_test_values And pin_mask) Then
            'prende el pin
            sender.Text = "ON"
            sender.ForeColor = Color.Red
        Else
            'apaga el pin
            sender.Text = "OFF"
            sender.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub btnAllOverrides_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllOvOFF.Click, btnAllOvON.Click
        If (Not Iniciado) Then Return
        If (neo Is Nothing) Then Return
        If (Not (neo.Connected)) Then Return
        If (Not (checkOvTestActive.Checked)) Then Return
        If (sender.Equals(btnAllOvON)) Then
            ' &HFF sets all eight bits at once, and &H0 below clears them, keeping the captions in
            ' step with the mask.
            override_test_values = &HFF
            ovTest1.Text = "ON"
            ovTest1.ForeColor = Color.Red
            ovTest2.Text = "ON"
            ovTest2.ForeColor = Color.Red
            ovTest3.Text = "ON"
            ovTest3.ForeColor = Color.Red
            ovTest4.Text = "ON"
            ovTest4.ForeColor = Color.Red
            ovTest5.Text = "ON"
            ovTest5.ForeColor = Color.Red
            ovTest6.Text = "ON"
            ovTest6.ForeColor = Color.Red
            ovTest7.Text = "ON"
            ovTest7.ForeColor = Color.Red
            ovTest8.Text = "ON"
            ovTest8.ForeColor = Color.Red
        Else
            override_test_values = &H0
            ovTest1.Text = "OFF"
            ovTest1.ForeColor = Color.Blue
            ovTest2.Text = "OFF"
            ovTest2.ForeColor = Color.Blue
            ovTest3.Text = "OFF"
            ovTest3.ForeColor = Color.Blue
            ovTest4.Text = "OFF"
            ovTest4.ForeColor = Color.Blue
            ovTest5.Text = "OFF"
            ovTest5.ForeColor = Color.Blue
            ovTest6.Text = "OFF"
            ovTest6.ForeColor = Color.Blue
            ovTest7.Text = "OFF"
            ovTest7.ForeColor = Color.Blue
            ovTest8.Text = "OFF"
            ovTest8.ForeColor = Color.Blue
        End If
    End Sub


    Private Sub checkOvTestActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkOvTestActive.CheckedChanged
        ' The checkbox enables or disables the test controls, and the click handlers also check
        ' it, so clicks are ignored while testing is off.
        btnAllOvON.Enabled = checkOvTestActive.Checked
        btnAllOvOFF.Enabled = checkOvTestActive.Checked
        ovTest1.Enabled = checkOvTestActive.Checked
        ovTest2.Enabled = checkOvTestActive.Checked
        ovTest3.Enabled = checkOvTestActive.Checked
        ovTest4.Enabled = checkOvTestActive.Checked
        ovTest5.Enabled = checkOvTestActive.Checked
        ovTest6.Enabled = checkOvTestActive.Checked
        ovTest7.Enabled = checkOvTestActive.Checked
        ovTest8.Enabled = checkOvTestActive.Checked
    End Sub

    Private Sub checkStatusOutTestActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkStatusOutTestActive.CheckedChanged
        ' Either change of the checkbox resets both status outputs to Off under Automatico, and
        ' the panel is usable only while the box is checked.
        Automatico = True
        rbFLTOutOff.Checked = True
        rbEMGOutOff.Checked = True
        PanelStatusOutControls.Enabled = checkStatusOutTestActive.Checked
        Automatico = False
    End Sub

End Class
