' Shows live amplifier, channel and power-supply readings from a NEO240EN device that the caller
' passes in. Two timers drive the form. Timer1 asks the device for amplifier supervision data on
' every tick while measurements are enabled, but it redraws the amplifier and channel grids only
' after a device data event has set updateScreen. TimerRefrescoPower copies the device's Vumeters
' into the power-supply grid. Go and Stop switch measurementEnable, and MuestraMensajeInfo shows
' status text that Timer1 clears after five seconds.
Imports MELDAREL.Device

''' <summary>
''' Form para visulizar las medidas.
''' </summary>
''' <remarks></remarks>
Public Class formMeasurements

    ''' <summary>
    ''' Declared WithEvents so NewDataRecieved can handle its data events. It may be Nothing, so
    ''' every handler checks it before use.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN
    ''' <summary>
    ''' Set True in the constructor and read only by TimerRefrescoPower.
    ''' </summary>
    Private Iniciado As Boolean   'indicador de refresco activo
    Private Automatico As Boolean
    ''' <summary>
    ''' Set True by device data events and cleared by Timer1 after a redraw or while measurements
    ''' are off, so the grids redraw at most once per data event.
    ''' </summary>
    Private updateScreen As Boolean

    ''' <summary>
    ''' Timer1 blanks the status label once the current time passes this value. It starts at the
    ''' default Date, so the label is blanked on the first connected tick.
    ''' </summary>
    Private clearTextTime As Date
    ''' <summary>
    ''' Starts False, so no supervision data is requested until Go is pressed.
    ''' </summary>
    Private measurementEnable As Boolean

    Private parentLoc As Point

    ''' <summary>
    ''' Keeps the device and the caller's location; the location is applied on Load, once the form
    ''' can be placed.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        Iniciado = True
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Offsets the form from the caller, for example a parent at (100, 100) puts this form at
        ' (120, 140).
        Location = Point.Add(parentLoc, New Size(20, 40))
        BringToFront()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Stops the vumeter reading before closing so it does not run on after the form is gone;
        ' Escape follows the same path.
        If neo IsNot Nothing Then neo.foGetStopVumetersRead()
        Close()
    End Sub

    Private Sub form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.neo IsNot Nothing Then Me.neo.foGetStopVumetersRead()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requests fresh supervision data each tick, then rebuilds the two grids from
    ''' neo.ampSupervisionData when new data has arrived.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Byte
        Dim statusString As String
        Dim statusColor As Color, OutColor As Color
        Dim readyAString As String, readyBString As String
        Dim onString As String
        Dim zDeviation As Double
        Dim zDeviationString As String
        Dim iRowSelected As Integer
        Dim cell As Object

        ' A failing line, such as a missing row or array index, is skipped and execution
        ' continues, so a tick can leave a grid partly updated.
        On Error Resume Next

        If Me.neo Is Nothing Then
            Me.ToolStripStatusLabel1.Text = "Not connected"
            Return
        End If

        If Not Me.neo.Connected Then
            Me.ToolStripStatusLabel1.Text = "Not connected"
            Return
        End If

        'Elimina mensajes
        If Date.Now.CompareTo(Me.clearTextTime) > 0 Then
            Me.ToolStripStatusLabel1.Text = ""
        End If

        ' The Go and Stop buttons follow measurementEnable on every tick, so only one of them is
        ' enabled at a time.
        Me.btnGo.Enabled = Not Me.measurementEnable
        Me.btnStop.Enabled = Me.measurementEnable

        If Not Me.measurementEnable Then
            ' Clearing the flag here means that after Go the grids wait for a new data event
            ' instead of redrawing stale data.
            Me.updateScreen = False
            Return
        End If

        'Inicia las medidas
        Call Me.neo.foGetAmpSupervisionData(100)

        If Not Me.updateScreen Then Return

        ' Remembers the selected row because Rows.Clear drops the selection; it is restored after
        ' the rows are rebuilt.
        If (Not Me.datagridAmpReadback.SelectedRows Is Nothing) And (Me.datagridAmpReadback.SelectedRows.Count > 0) Then
            iRowSelected = Me.datagridAmpReadback.SelectedRows.Item(0).Index
        Else
            iRowSelected = -1
        End If

        ' The amplifier grid is rebuilt from scratch with two rows on each redraw.
        Me.datagridAmpReadback.Rows.Clear()

        For i = 0 To 1
            If Me.neo.ampSupervisionData.amp(i).readyA Then
                readyAString = "Yes"
            Else
                readyAString = "No"
            End If

            If Me.neo.ampSupervisionData.amp(i).readyB Then
                readyBString = "Yes"
            Else
                readyBString = "No"
            End If


            ' Temperature is shown with one decimal (41.26 gives 41.3), and overload is rounded
            ' and given a " %" suffix.
            Me.datagridAmpReadback.Rows.Add("Amplifier " & (i + 1).ToString, _
                                    Me.neo.ampSupervisionData.amp(i).temp.ToString("F1"), _
                                    readyAString, _
                                    readyBString, _
                                    (Me.neo.ampSupervisionData.amp(i).overload).ToString("F0") & " %")

        Next

        Me.datagridAmpReadback.ClearSelection()
        If iRowSelected >= 0 Then Me.datagridAmpReadback.Rows(iRowSelected).Selected = True


        If (Not Me.datagridChReadback.SelectedRows Is Nothing) And (Me.datagridChReadback.SelectedRows.Count > 0) Then
            iRowSelected = Me.datagridChReadback.SelectedRows.Item(0).Index
        Else
            iRowSelected = -1
        End If

        ' Channel rows are kept between redraws and recreated only when the count is not eight;
        ' new rows carry just the label, and SetValues fills the rest.
        Dim rowData(9) As Object
        If Me.datagridChReadback.Rows Is Nothing Then
            For i = 0 To 7
                Me.datagridChReadback.Rows.Add(rowData)
            Next
        Else
            If Me.datagridChReadback.Rows.Count <> 8 Then
                Me.datagridChReadback.Rows.Clear()
                For i = 0 To 7
                    rowData(0) = "Ch. " & (i + 1).ToString & ", mean"
                    Me.datagridChReadback.Rows.Add(rowData)
                Next
            End If
        End If

        For i = 0 To 7
            statusString = "none"

            ' Bits 16, 32, 64 and 128 are tested in rising order, so the highest set bit wins:
            ' flags 48 give "CA", and flags 144 give "OK". If none of the four is set, the text is
            ' "UNKNOWN".
            If (Me.neo.ampSupervisionData.ch(i).statusFlags And 240) = 0 Then statusString = "UNKNOWN"
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 16 Then statusString = "INVALID"
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 32 Then statusString = "CA"
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 64 Then statusString = "CC"
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 128 Then statusString = "OK"

            ' Green for OK, black when no status bit is set, and red for INVALID, CA or CC.
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 128 Then
                statusColor = Color.Green
            ElseIf (Me.neo.ampSupervisionData.ch(i).statusFlags And 240) = 0 Then
                statusColor = Color.Black
            Else
                statusColor = Color.Red
            End If

            ' Bit 2 turns the colour red even for enabled channels; otherwise the channel's enable
            ' setting picks green or black.
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 2 Then 'clipping using defauld threshold
                OutColor = Color.Red
            ElseIf Me.neo.NeoConfig.ampSupervisionConfig.chEnable(i) Then
                OutColor = Color.Green
            Else
                OutColor = Color.Black
            End If

            ' Bit 32768 shows as "ON".
            If Me.neo.ampSupervisionData.ch(i).statusFlags And 32768 Then
                onString = "ON"
            Else
                onString = "off"
            End If

            ' Both mean modes show averaged values; any other radio selection shows the last
            ' single measurement.
            If Me.rbMeanMeasLastGood.Checked Or Me.rbMeanMeas.Checked Then
                ' The deviation is computed only when line impedance measurement is enabled and
                ' the mean impedance is positive and below Single.MaxValue. It is taken relative
                ' to the measured value, not the nominal: a mean of 8 against a nominal of 10
                ' gives -25%, and 10 against 8 gives +20%.
                If Me.neo.NeoConfig.ampSupervisionConfig.lineZmeasEnable(i) And Me.neo.ampSupervisionData.ch(i).zSense_mean > 0 And Me.neo.ampSupervisionData.ch(i).zSense_mean < Single.MaxValue Then
                    zDeviation = 100 * (Me.neo.ampSupervisionData.ch(i).zSense_mean - Me.neo.NeoConfig.ampSupervisionConfig.zNominal(i)) / Me.neo.ampSupervisionData.ch(i).zSense_mean
                    If zDeviation >= 0 Then
                        zDeviationString = "+" + zDeviation.ToString("F0") + "%"
                    Else
                        zDeviationString = zDeviation.ToString("F0") + "%"
                    End If
                Else
                    zDeviationString = String.Empty
                End If

                ' In last-good mode a row is overwritten only when accuracy is above zero, and the
                ' kept values are marked in blue.
                If Me.neo.ampSupervisionData.ch(i).accuracy > 0 Or Me.rbMeanMeas.Checked Then
                    Me.datagridChReadback.Rows.Item(i).SetValues("Ch. " & (i + 1).ToString & ", mean", _
                                                                    Me.neo.ampSupervisionData.ch(i).vSense_mean.ToString("F0"), _
                                                                    Me.neo.ampSupervisionData.ch(i).iSense_mean.ToString("F0"), _
                                                                    Me.neo.ampSupervisionData.ch(i).zSense_mean.ToString("F0"), _
                                                                    zDeviationString, _
                                                                    Me.neo.ampSupervisionData.ch(i).dspOut_mean.ToString("F1"), _
                                                                    Me.neo.ampSupervisionData.ch(i).ampOut_mean.ToString("F1"), _
                                                                    Me.neo.ampSupervisionData.ch(i).currGain_mean.ToString("F1"), _
                                                                    statusString, _
                                                                    Me.neo.ampSupervisionData.ch(i).accuracy.ToString("F1") & "%", _
                                                                    onString)
                    For Each cell In Me.datagridChReadback.Rows.Item(i).Cells
                        If Me.rbMeanMeas.Checked Then
                            cell.Style.ForeColor = Color.Black
                        Else
                            cell.Style.ForeColor = Color.Blue
                        End If
                    Next
                Else
                    ' No usable new mean is available, so the previous values stay on screen; only
                    ' status, accuracy and the ON column (cells 8 to 10) are refreshed, in black.
                    For Each cell In Me.datagridChReadback.Rows.Item(i).Cells
                        cell.Style.ForeColor = Color.Black
                    Next

                    Me.datagridChReadback.Rows.Item(i).Cells(8).Value = statusString
                    Me.datagridChReadback.Rows.Item(i).Cells(9).Value = Me.neo.ampSupervisionData.ch(i).accuracy.ToString("F1") & "%"
                    Me.datagridChReadback.Rows.Item(i).Cells(10).Value = onString
                End If
            Else
                ' Same deviation rule, but applied to the last single impedance measurement.
                If Me.neo.NeoConfig.ampSupervisionConfig.lineZmeasEnable(i) And Me.neo.ampSupervisionData.ch(i).zSense > 0 And Me.neo.ampSupervisionData.ch(i).zSense < Single.MaxValue Then
                    zDeviation = 100 * (Me.neo.ampSupervisionData.ch(i).zSense - Me.neo.NeoConfig.ampSupervisionConfig.zNominal(i)) / Me.neo.ampSupervisionData.ch(i).zSense
                    If zDeviation >= 0 Then
                        zDeviationString = "+" + zDeviation.ToString("F0") + "%"
                    Else
                        zDeviationString = zDeviation.ToString("F0") + "%"
                    End If
                Else
                    zDeviationString = String.Empty
                End If

                Me.datagridChReadback.Rows.Item(i).SetValues("Ch. " & (i + 1).ToString & ", last meas.", _
                                                                Me.neo.ampSupervisionData.ch(i).vSense.ToString("F0"), _
                                                                Me.neo.ampSupervisionData.ch(i).iSense.ToString("F0"), _
                                                                Me.neo.ampSupervisionData.ch(i).zSense.ToString("F0"), _
                                                                zDeviationString, _
                                                                Me.neo.ampSupervisionData.ch(i).dspOut.ToString("F1"), _
                                                                Me.neo.ampSupervisionData.ch(i).ampOut.ToString("F1"), _
                                                                Me.neo.ampSupervisionData.ch(i).currGain.ToString("F1"), _
                                                                statusString, _
                                                                Me.neo.ampSupervisionData.ch(i).accuracy.ToString("F1") & "%", _
                                                                onString)
            End If

            ' Set after the row-wide colours so that cells 7 and 8 keep their own colour over the
            ' blue or black.
            Me.datagridChReadback.Rows.Item(i).Cells(7).Style.ForeColor = OutColor
            Me.datagridChReadback.Rows.Item(i).Cells(8).Style.ForeColor = statusColor
        Next

        For i = 0 To 7
            Me.datagridChReadback.Rows.Item(i).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.datagridChReadback.ClearSelection()
        ' Restores the channel-grid selection saved before the refresh.
        If iRowSelected >= 0 Then Me.datagridChReadback.Rows(iRowSelected).Selected = True

        ' The next redraw needs another data event.
        Me.updateScreen = False

    End Sub

    ''' <summary>
    ''' Refreshes the two power-supply rows from neo.Vumeters while measurements are enabled. The
    ''' rows themselves are created even when measurements are off.
    ''' </summary>
    Private Sub TimerRefrescoPower_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRefrescoPower.Tick

        Dim j As Integer
        Dim mode As MELDAREL.Device.NEO240EN.sNEO240EN_VUMETERS

        On Error Resume Next

        If Not Me.Iniciado Or Me.neo Is Nothing Then Return
        If Not Me.neo.Connected Then Return

        'Creamos las dos filas la primera vez que corre o despues de un error.
        If Me.dgPowerSupplies.RowCount <> 2 Then
            ' New rows carry only the supply number until the next refresh fills them.
            Me.dgPowerSupplies.Rows.Clear()
            Me.dgPowerSupplies.Rows.Add({1})
            Me.dgPowerSupplies.Rows.Add({2})
        End If

        'Actualizamos las medidas de las fuentes
        If Not Me.measurementEnable Then Exit Sub

        For j = 0 To 1
            ' Vumeters is read again for each supply.
            mode = Me.neo.Vumeters
            ' A supply counts as DC when dc_on is set and its AC power is below 1, and its AC
            ' columns then show "-". Otherwise it shows the AC mode, frequency, voltage, current
            ' and power.
            If mode.dc_on(j) And mode.ac_P(j) < 1 Then
                Me.dgPowerSupplies.Rows.Item(j).SetValues({j + 1, "DC", "-", "-", "-", "-", mode.dc_on(j), mode.vBat(j).ToString("#0.00")})
            Else
                ' The current is divided by 1000 and shown with three decimals, so 2350 shows as
                ' "2.350".
                Me.dgPowerSupplies.Rows.Item(j).SetValues({j + 1, "AC " & mode.ac_mode.ToString, mode.ac_F(j), mode.ac_V(j), (Convert.ToSingle(mode.ac_I(j)) / 1000).ToString("#0.000"), _
                                                      mode.ac_P(j), mode.dc_on(j), mode.vBat(j).ToString("#0.00")})
            End If

        Next
    End Sub

    Private Sub MuestraMensajeInfo(ByVal msg As String)
        ' Nothing is ignored; any other string, including an empty one, replaces the label for
        ' five seconds.
        If msg Is Nothing Then Exit Sub

        Me.ToolStripStatusLabel1.Text = msg
        Me.clearTextTime = Date.Now.AddSeconds(5)
    End Sub

    Private Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Me.MuestraMensajeInfo("Measurements Enabled")
        Me.measurementEnable = True
        If Me.neo IsNot Nothing Then Me.neo.foGetAmpSupervisionData(100)
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Me.MuestraMensajeInfo("Measurements Disabled")
        Me.measurementEnable = False
        If Me.neo IsNot Nothing Then Me.neo.foGetAmpSupervisionData(0)
    End Sub

    ''' <summary>
    ''' Both device events only raise the flag; the redraw itself happens on the next Timer1 tick.
    ''' </summary>
    Private Sub NewDataRecieved() Handles neo.data_On_Date, neo.amp_supervisor_new_data
        Me.updateScreen = True
    End Sub
End Class
