' Opens a window of value tables that mirrors the connected NEO240EN's meter readings and
' refreshes them on a timer. The constructor lays out one row per channel of sense, input and
' output tables, with a column of device-wide tables to the right. It then sets Iniciado and
' starts Timer1, so the first tick finds every table built. Each tick asks the device for CobraNet
' meters and copies the current Vumeters, NeoConfig and CobranetVumeters fields into the tables.
' Closing the form tells a still-connected device to stop vumeter reads and stops the timer.
Imports MELDAREL.Device
Imports NEOAPP.classes
Imports System.ComponentModel

Partial Public Class formVumeters
    Inherits Form

    ''' <summary>
    ''' The device object is the one the caller passes to the constructor; WithEvents lets handlers
    ''' in this class attach to its events.
    ''' </summary>
    Private WithEvents neo As NEO240EN
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' One row of tables a channel (senses, input, output), the other tables in a column beside.
        ReDim table_senses(7), table_inputs(7), table_outputs(7)
        ' Rows stack downward, with each channel's row starting 5 px below the bottom of the
        ' previous output table. Within a row, each table sits 5 px right of the one before it.
        Dim y As Integer = 5
        For i As Integer = 0 To 7
            table_senses(i) = New myValueTable(Me, "Sense " & (i + 1), New Point(5, y), 3, {"V", "I", "Z"})
            table_inputs(i) = New myValueTable(Me, "Input " & (i + 1), New Point(table_senses(i).getPos.X + table_senses(i).getWidth + 5, y), 3, {"peakA", "rmsA", "peakB"})
            table_outputs(i) = New myValueTable(Me, "Output " & (i + 1), New Point(table_inputs(i).getPos.X + table_inputs(i).getWidth + 5, y), 6, {"peakA", "rmsB", "rmsA", "rmsBfilter", "actFlag", "actRatio"})
            y = table_outputs(i).getPos.Y + table_outputs(i).getHeight + 5
        Next
        ' The device-wide tables stack from the top in a column 10 px right of channel 1's output
        ' table, each placed by Below.
        Dim x As Integer = table_outputs(0).getPos.X + table_outputs(0).getWidth + 10
        table_adcs_adau = New myValueTable(Me, "ADCs ADAU", New Point(x, 5), 8, {"ADC 1", "ADC 2", "ADC 3", "ADC 4", "ADC 5", "ADC 6", "ADC 7", "ADC 8"})
        table_adcs_uC = New myValueTable(Me, "ADCs uC", Below(table_adcs_adau), 8, {"ADC 1", "ADC 2", "ADC 3", "ADC 4", "ADC 5", "ADC 6", "ADC 7", "ADC 8"})
        table_toneDet = New myValueTable(Me, "Tone Detector", Below(table_adcs_uC), 1, {"toneDet"})
        table_power_24V = New myValueTable(Me, "Power 24V", Below(table_toneDet), 2, {"active", "ok"})
        table_power_supply_dc = New myValueTable(Me, "Power Supply DC", Below(table_power_24V), 4, {"dc_on 1", "dc_on 2", "vBat 1", "vBat 2"})
        table_power_supply_ac = New myValueTable(Me, "Power Supply AC", Below(table_power_supply_dc), 8, {"mode", "F", "V 1", "V 2", "I 1 [A]", "I 2 [A]", "P 1", "P 2"})
        table_cm2_inputs = New myValueTable(Me, "CobraNet Inputs", Below(table_power_supply_ac), 8, {"In 1", "In 2", "In 3", "In 4", "In 5", "In 6", "In 7", "In 8"})
        table_cm2_outputs = New myValueTable(Me, "CobraNet Outputs", Below(table_cm2_inputs), 8, {"Out 1", "Out 2", "Out 3", "Out 4", "Out 5", "Out 6", "Out 7", "Out 8"})
        btnClose.Location = Below(table_cm2_outputs)
        ' Iniciado is set before the timer starts because Timer1_Tick returns early until it is
        ' true.
        Iniciado = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Gives the point directly under a table, with the same left edge and a 5 px gap; it stacks
    ''' the right-hand column and the close button.
    ''' </summary>
    Private Function Below(ByVal table As myValueTable) As Point
        Return New Point(table.getPos.X, table.getPos.Y + table.getHeight + 5)
    End Function
    Private Iniciado As Boolean

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offsets the window 20 px right and 40 px down from the location the caller passed.
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub


    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form the same way the close button does.
        If e.KeyCode = Keys.Escape Then Salir(Nothing, Nothing)
    End Sub

    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Only a connected device is told to stop reading vumeters. The timer is stopped and
        ' disposed in every case, so no further tick runs on the closing form.
        If (neo IsNot Nothing) Then
            If (neo.Connected) Then
                neo.foGetStopVumetersRead()
            End If
        End If
        Timer1.Stop()
        Timer1.Dispose()
    End Sub

    Private table_outputs() As myValueTable

    Private table_inputs() As myValueTable

    Private table_senses() As myValueTable

    Private table_adcs_adau As myValueTable
    Private table_adcs_uC As myValueTable
    Private table_toneDet As myValueTable

    Private table_power_supply_dc As myValueTable
    Private table_power_supply_ac As myValueTable
    Private table_power_24V As myValueTable

    Private table_cm2_inputs As myValueTable
    Private table_cm2_outputs As myValueTable

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Errors are swallowed statement by statement, so a missing array or out-of-range index
        ' skips only that table update and the rest of the tick still runs.
        On Error Resume Next

        If Iniciado = False Then Exit Sub
        If Not neo.Connected Then Exit Sub

        neo.foGetCobranetVumeters()

        Dim i As Byte

        ' Without the three channel arrays nothing is shown this tick, and that includes the
        ' device-wide tables further down.
        If neo.Vumeters.sense Is Nothing Then Exit Sub
        If neo.Vumeters.inCh Is Nothing Then Exit Sub
        If neo.Vumeters.outCh Is Nothing Then Exit Sub

        ' setValues always takes eight values, so tables with fewer columns get zeros in the
        ' unused positions, such as five zeros for the three sense columns.
        For i = 0 To 7
            ' updating table
            table_senses(i).setValues(neo.Vumeters.sense(i).readV, neo.Vumeters.sense(i).readI, neo.Vumeters.sense(i).readZ, 0, 0, 0, 0, 0)

            table_inputs(i).setValues(neo.Vumeters.inCh(i).peakA, neo.Vumeters.inCh(i).rmsA, neo.Vumeters.inCh(i).peakB, 0, 0, 0, 0, 0)
            table_outputs(i).setValues(neo.Vumeters.outCh(i).peakA, neo.Vumeters.outCh(i).rmsB, neo.Vumeters.outCh(i).rmsA, neo.Vumeters.outCh(i).rmsBfilter, neo.Vumeters.outCh(i).actFlag, neo.Vumeters.outCh(i).actRatio, 0, 0)
        Next i

        table_adcs_adau.setValues(neo.Vumeters.adc_adau(0), neo.Vumeters.adc_adau(1), neo.Vumeters.adc_adau(2), neo.Vumeters.adc_adau(3), neo.Vumeters.adc_adau(4), neo.Vumeters.adc_adau(5), neo.Vumeters.adc_adau(6), neo.Vumeters.adc_adau(7))
        table_adcs_uC.setValues(neo.Vumeters.adc_uC(0), neo.Vumeters.adc_uC(1), neo.Vumeters.adc_uC(2), neo.Vumeters.adc_uC(3), neo.Vumeters.adc_uC(4), neo.Vumeters.adc_uC(5), neo.Vumeters.adc_uC(6), neo.Vumeters.adc_uC(7))

        table_toneDet.setValues(neo.Vumeters.toneDet, 0, 0, 0, 0, 0, 0, 0)

        table_power_24V.setValues(neo.NeoConfig.power24V_active, neo.NeoConfig.power24V_ok, 0, 0, 0, 0, 0, 0)
        table_power_supply_dc.setValues(neo.Vumeters.dc_on(0), neo.Vumeters.dc_on(1), neo.Vumeters.vBat(0), neo.Vumeters.vBat(1), 0, 0, 0, 0)
        ' AC current is divided by 1000 for the [A] columns, so a reading of 2500 shows as 2.5.
        table_power_supply_ac.setValues(neo.Vumeters.ac_mode, neo.Vumeters.ac_F(0), neo.Vumeters.ac_V(0), neo.Vumeters.ac_V(1), neo.Vumeters.ac_I(0) / 1000.0F, neo.Vumeters.ac_I(1) / 1000.0F, neo.Vumeters.ac_P(0), neo.Vumeters.ac_P(1))

        ' The CobraNet tables are filled only once inputPeak exists; until then they keep their
        ' previous values.
        If neo.CobranetVumeters.inputPeak IsNot Nothing Then


            ' Columns take entries alternately from two groups of four, so In 1 to In 8 read
            ' indices 8, 12, 9, 13, 10, 14, 11, 15.
            table_cm2_inputs.setValues(neo.CobranetVumeters.inputPeak(8), neo.CobranetVumeters.inputPeak(12), neo.CobranetVumeters.inputPeak(9), neo.CobranetVumeters.inputPeak(13), neo.CobranetVumeters.inputPeak(10), neo.CobranetVumeters.inputPeak(14), neo.CobranetVumeters.inputPeak(11), neo.CobranetVumeters.inputPeak(15))
            ' Out 1 to Out 8 read indices 0, 4, 1, 5, 2, 6, 3, 7 in the same alternating pattern.
            table_cm2_outputs.setValues(neo.CobranetVumeters.inputPeak(0), neo.CobranetVumeters.inputPeak(4), neo.CobranetVumeters.inputPeak(1), neo.CobranetVumeters.inputPeak(5), neo.CobranetVumeters.inputPeak(2), neo.CobranetVumeters.inputPeak(6), neo.CobranetVumeters.inputPeak(3), neo.CobranetVumeters.inputPeak(7))


        End If


    End Sub

End Class
