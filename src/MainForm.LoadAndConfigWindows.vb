' Sets up the main window's routing diagram and opens the device's configuration windows. The load
' handler gathers the input, output and line controls into index-ordered lists, saves where each
' input sits, anchors each output's line end and creates an unconnected device object before
' loading the configuration. All but the last two handlers stop unless that object exists and is
' connected; each then either shows a modal dialog and disposes it, or keeps one modeless window
' in a field and reuses it until the user closes it. The closing handler shuts the kept windows
' before closing the device object.
Imports MELDAREL.Device
Imports System.ComponentModel
Imports System.Reflection

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the ARP table by feeding "arp -d *" and then "exit" into a hidden command shell
    ''' through redirected standard input; the Using block disposes the Process object without
    ''' waiting for the shell to finish.
    ''' </summary>
    Private Sub ClearArpCache()
        Dim arp As New ProcessStartInfo("cmd")
        arp.CreateNoWindow = True
        arp.RedirectStandardInput = True
        arp.RedirectStandardOutput = True
        arp.UseShellExecute = False
        Using p As Process = Process.Start(arp)
            p.StandardInput.WriteLine("arp -d *")
            p.StandardInput.WriteLine("exit")
        End Using
    End Sub
    Private Function RetrieveLinkerTimestamp() As DateTime
        ' Any failure, such as a missing file or an offset beyond the 2048-byte buffer, jumps to
        ' opret, which closes the stream; the function then returns the default DateTime.
        On Error GoTo opret

        ' The path is that of the assembly whose code called this method, so the stamp read
        ' belongs to that file.
        Dim filePath As String = System.Reflection.Assembly.GetCallingAssembly().Location
        Dim linkerTime As DateTime
        Dim b(2047) As Byte
        Dim s As IO.Stream = Nothing

        'Compiled files are read to fetch the linker timestamp
        s = New IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
        s.Read(b, 0, 2048)
        ' In the PE format, offset &H3C holds the position of the "PE\0\0" signature. The COFF
        ' header's TimeDateStamp follows 8 bytes later, after the 4-byte signature and the 2-byte
        ' Machine and NumberOfSections fields. For example, a value of &H80 here means the stamp
        ' is read at &H88.
        Dim i As Integer = System.BitConverter.ToInt32(b, &H3C)
        ' The stamp counts seconds since 1970-01-01 00:00 UTC, so the base date built below is a
        ' UTC moment.
        Dim secondsSince1970 As Integer = BitConverter.ToInt32(b, i + 8)

        'Retrieving local times depending on the country
        linkerTime = New System.DateTime(1970, 1, 1, 0, 0, 0)
        linkerTime = linkerTime.AddSeconds(secondsSince1970)
        ' The offset is taken for the stamp's own date, so daylight saving in force at build time
        ' is applied, not today's.
        Dim utcOffset As TimeSpan = TimeZone.CurrentTimeZone.GetUtcOffset(linkerTime)
        ' The full UTC offset, hours and minutes, is added to give the local time of the stamp.
        linkerTime = linkerTime.Add(utcOffset)

        s.Close()
        Return linkerTime

opret:
        If Not s Is Nothing Then s.Close()
    End Function
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer

        ' Controles de la matriz, en el orden de entradas y salidas del equipo (indice 0 = 1)
        entradas = New ArrayList(New Object() {rbInput1, rbInput2, rbInput3, rbInput4, rbInput5, rbInput6, rbInput7, rbInput8, _
                                               rbInput9, rbInput10, rbInput11, rbInput12, rbInput13, rbInput14, rbInput15, rbInput16})
        ' The first eight input buttons and the eight network-input buttons are listed in the same
        ' order as the sixteen inputs, so one index serves both lists.
        entradas_conf = New ArrayList(New Object() {btnInConf1, btnInConf2, btnInConf3, btnInConf4, btnInConf5, btnInConf6, btnInConf7, btnInConf8, _
                                                    btnConfigCobranet1, btnConfigCobranet2, btnConfigCobranet3, btnConfigCobranet4, _
                                                    btnConfigCobranet5, btnConfigCobranet6, btnConfigCobranet7, btnConfigCobranet8})
        salidas = New ArrayList(New Object() {chkOutput1, chkOutput2, chkOutput3, chkOutput4, chkOutput5, chkOutput6, chkOutput7, chkOutput8, chkOutput9, chkOutput10})
        lineas = New ArrayList(New Object() {LineShape1, LineShape2, LineShape3, LineShape4, LineShape5, LineShape6, LineShape7, LineShape8, LineShape9, LineShape10})
        ' Each output slot holds the index of the input routed to it.
        ReDim conexiones(salidas.Count - 1)
        ReDim entradas_positions(entradas.Count - 1)
        ReDim entradas_conf_positions(entradas_conf.Count - 1)

        ' The master layout's places, which SwitchFormMode restores after an extension.
        For i = 0 To entradas.Count - 1
            ' The loop runs over entradas but also indexes entradas_conf, so both lists must keep
            ' equal length.
            entradas_positions(i) = entradas(i).Location
            entradas_conf_positions(i) = entradas_conf(i).Location
        Next

        ' A line runs from the right edge of an input to the left edge of an output, in the
        ' coordinates of the ShapeContainer that draws it. -1 marks no route drawn yet.
        margenInput = New Point(rbInput1.Width - ShapeContainer1.Left, rbInput1.Height \ 2 - ShapeContainer1.Top)
        margenOutput = New Point(-ShapeContainer1.Left, chkOutput1.Height \ 2 - ShapeContainer1.Top)
        For i = 0 To salidas.Count - 1
            conexiones(i) = -1
            ' An output's line end depends only on where that output sits, so it is set once here.
            ' Only the start and visibility are left to change when a route is drawn.
            lineas(i).EndPoint = CType(salidas(i).Location, Point) + margenOutput
            lineas(i).Visible = False
        Next

        ' The window starts as a Disconnect leaves it: an unconnected device object (see btnConectar_Click).
        neo = New MELDAREL.Device.NEO240EN
        ' Iniciado is raised only after the controls, the device object and the loaded
        ' configuration are all in place.
        LoadConfig()
        Iniciado = True
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Each kept window is closed before the device object, since those windows were built
        ' around it.
        If Not vumetersPanel Is Nothing Then
            vumetersPanel.Close()
        End If
        If Not formAmpSup Is Nothing Then
            formAmpSup.Close()
        End If
        If Not formEvents Is Nothing Then
            formEvents.Close()
        End If
        If Not formZM Is Nothing Then
            formZM.Close()
        End If
        If Not formFlexMaster Is Nothing Then
            formFlexMaster.Close()
        End If
        If Not formTrace Is Nothing Then
            formTrace.Close()
        End If
        If Not formSime Is Nothing Then
            formSime.Close()
        End If

        vumetersPanel = Nothing
        formAmpSup = Nothing
        formEvents = Nothing
        formZM = Nothing
        formFlexMaster = Nothing
        formTrace = Nothing
        formSime = Nothing
        ' pClose is called only on an existing object, and the field is then cleared.
        If Not neo Is Nothing Then
            neo.pClose()
        End If
        neo = Nothing
    End Sub

    ''' <summary>
    ''' Only the eight input buttons are wired here, so one branch below always sets numbr to a
    ''' value from 1 to 8.
    ''' </summary>
    Private Sub InputConfigurate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInConf1.Click, btnInConf2.Click, _
    btnInConf3.Click, btnInConf4.Click, btnInConf5.Click, btnInConf6.Click, _
    btnInConf8.Click, btnInConf7.Click
        Dim numbr As Byte

        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If

        If sender.Equals(btnInConf1) Then
            numbr = 1
        ElseIf sender.Equals(btnInConf2) Then
            numbr = 2
        ElseIf sender.Equals(btnInConf3) Then
            numbr = 3
        ElseIf sender.Equals(btnInConf4) Then
            numbr = 4
        ElseIf sender.Equals(btnInConf5) Then
            numbr = 5
        ElseIf sender.Equals(btnInConf6) Then
            numbr = 6
        ElseIf sender.Equals(btnInConf7) Then
            numbr = 7
        ElseIf sender.Equals(btnInConf8) Then
            numbr = 8
        End If

        ' The dialog is modal. It gets the device object, the input number and the main window's
        ' location, and it is disposed as soon as it returns.
        Dim wInConfig As New formInputConfig(neo, numbr, Me.Location)
        wInConfig.ShowDialog()
        wInConfig.Dispose()
        wInConfig = Nothing

    End Sub
    ''' <summary>
    ''' Outputs 1 to 8 share this dialog; outputs 9 and 10 have their own handlers below.
    ''' </summary>
    Private Sub OutputConfigurate(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnOutConf6.Click, btnOutConf8.Click, btnOutConf7.Click, btnOutConf1.Click, _
    btnOutConf2.Click, btnOutConf3.Click, btnOutConf5.Click, btnOutConf4.Click

        Dim numbr As Byte

        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If

        If sender.Equals(btnOutConf1) Then
            numbr = 1
        ElseIf sender.Equals(btnOutConf2) Then
            numbr = 2
        ElseIf sender.Equals(btnOutConf3) Then
            numbr = 3
        ElseIf sender.Equals(btnOutConf4) Then
            numbr = 4
        ElseIf sender.Equals(btnOutConf5) Then
            numbr = 5
        ElseIf sender.Equals(btnOutConf6) Then
            numbr = 6
        ElseIf sender.Equals(btnOutConf7) Then
            numbr = 7
        ElseIf sender.Equals(btnOutConf8) Then
            numbr = 8
        End If

        Dim wOutConfig As New formOutputConfig(neo, numbr, Me.Location)
        wOutConfig.ShowDialog()
        wOutConfig.Dispose()
        wOutConfig = Nothing

    End Sub
    Private Sub btnOpenVumeters_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles btnOpenVumeters.Click
        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If
        ' A window the user has closed is disposed but still referenced, so the reference is
        ' dropped and a new window is made. Otherwise the open one is only brought forward, which
        ' keeps a single panel.
        If Not vumetersPanel Is Nothing Then
            If vumetersPanel.IsDisposed Then
                vumetersPanel = Nothing
            End If
        End If
        If vumetersPanel Is Nothing Then
            vumetersPanel = New formVumeters(neo, Me.Location)
            vumetersPanel.Show()
        End If
        vumetersPanel.BringToFront()
    End Sub
    Private Sub btnSupervision_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles btnSupervision.Click
        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If
        ' The modal dialog blocks the main window until it returns, then it is disposed.
        Dim SupConfig As New formSupervisionConfig(neo, Me.Location)
        SupConfig.ShowDialog()
        SupConfig.Dispose()
        SupConfig = Nothing
    End Sub
    Private Sub recordOutConfig(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles btnOutConf9.Click

        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If

        ' The button for output 9 opens the recording-output dialog instead of the per-output one.
        Dim RecordAudioOutConfig As New formRecordConfig(neo, Me.Location)
        RecordAudioOutConfig.ShowDialog()
        RecordAudioOutConfig.Dispose()
        RecordAudioOutConfig = Nothing
    End Sub
    Private Sub monitorOutConfig(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles btnOutConf10.Click

        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If

        ' The button for output 10 opens the monitoring-output dialog.
        Dim monitoringAudioOutConfig As New formMonitorConfig(neo, Me.Location)
        monitoringAudioOutConfig.ShowDialog()
        monitoringAudioOutConfig.Dispose()
        monitoringAudioOutConfig = Nothing
    End Sub

    Private Sub btnGPIOConfig_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles btnGPIOConfig.Click
        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If
        ' The GPIO dialog follows the same pattern of a connected device, a modal dialog and
        ' disposal afterwards.
        Dim gpioConfig As New formGPIO(neo, Me.Location)
        gpioConfig.ShowDialog()
        gpioConfig.Dispose()
        gpioConfig = Nothing
    End Sub
    Private Sub btnCobranetConfig_click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnConfigCobranet6.Click, _
                                btnConfigCobranet8.Click, btnConfigCobranet7.Click, btnConfigCobranet1.Click, btnConfigCobranet2.Click, btnConfigCobranet3.Click, btnConfigCobranet5.Click, btnConfigCobranet4.Click
        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If

        ' The sender is not examined, so each of the eight network-input buttons opens the same
        ' dialog with no input number.
        Dim CobranetConfig As New formCobranetConfig(neo, Me.Location)
        CobranetConfig.ShowDialog()
        CobranetConfig.Dispose()
        CobranetConfig = Nothing
    End Sub

    Private Sub btnCobranetInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobranetInfo.Click
        If neo Is Nothing Then
            Exit Sub
        End If
        If Not neo.Connected Then
            Exit Sub
        End If
        ' The information dialog follows the same guard and modal pattern as the configuration
        ' dialogs.
        Dim cbInfo As New formCobranetInfo(neo, Me.Location)
        cbInfo.ShowDialog()
        cbInfo.Dispose()
        cbInfo = Nothing
    End Sub


    ' HIDDEN FEATURE at secret forms
    Private Sub btnSimeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimeTest.Click
        ' Unlike the other windows, this one needs no device object; it is built from the address
        ' typed in textIP and kept as a single reused instance.
        If Not formSime Is Nothing Then
            If formSime.IsDisposed Then
                formSime = Nothing
            End If
        End If
        If formSime Is Nothing Then
            formSime = New formSimeEmulation(textIP.Text, Me.Location)
            formSime.Show()
        End If
        formSime.BringToFront()
    End Sub
    ''' <summary>
    ''' There is no connection check here, so the trace window can be opened with an unconnected or
    ''' cleared device object.
    ''' </summary>
    Private Sub btnTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrace.Click
        If Not formTrace Is Nothing Then
            If formTrace.IsDisposed Then
                formTrace = Nothing
            End If
        End If
        If formTrace Is Nothing Then
            formTrace = New formNeoTrace(neo, Me.Location)
            formTrace.Show()
        End If
        formTrace.BringToFront()
    End Sub

End Class
