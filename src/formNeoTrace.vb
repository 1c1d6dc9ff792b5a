' Shows trace messages that devices send over UDP, one grid row per message. Each click on the
' add-device button opens another socket on local port 10000. DataArrivalEventHandler splits each
' datagram and queues it under _mutex. Timer1_Tick empties that queue into the grid and sets the
' status label from the state of the neo device. Back and Escape close every socket before closing
' the form.
Imports System.Threading
Public Class formNeoTrace

    Const TRACE_PORT As UInt16 = 10000

    Private WithEvents neo As MELDAREL.Device.NEO240EN

    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' Starts as an empty array, so its Length is 0 and each add-device click grows it by one.
        sockets = New MELDAREL.Tools.UDP() {}
        _mutex = New Mutex
        messageList = New List(Of stTraceMessage)
        btnAddDevice.Enabled = True
    End Sub
    Private Iniciado, Automatico As Boolean
    Private updateScreen As Boolean
    Private clearTextTime As DateTime

    Private sockets() As MELDAREL.Tools.UDP
    Private _mutex As Mutex

    Private Structure stTraceMessage
        Dim ip As String
        Dim text As String
    End Structure
    Private messageList As List(Of stTraceMessage)

    Private Sub DestroySockets()
        For i As Integer = 0 To sockets.Length - 1
            If sockets(i) Is Nothing Then Continue For

            sockets(i).Close()
            sockets(i) = Nothing
        Next
        ' Leaves an empty array instead of Nothing, so later Length reads and ReDim Preserve still
        ' work.
        ReDim sockets(-1)
    End Sub

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        DestroySockets()
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DestroySockets()
            Me.Close()
        End If
    End Sub

#Region "Screen Updates"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' If an error is raised inside the queue loop, execution moves on to the next statement,
        ' so ReleaseMutex is still reached.
        On Error Resume Next

        _mutex.WaitOne()
        ' Always takes item 0, the oldest message, so grid rows follow arrival order.
        While messageList.Count > 0
            AddTrace(messageList(0).ip, messageList(0).text)
            messageList.RemoveAt(0)
        End While
        _mutex.ReleaseMutex()

        ' Verify that the task is still ON.
        If neo Is Nothing Then
            Me.ToolStripStatusLabel1.Text = "Not connected"
            updateScreen = True
            Return
        End If

        If neo.Connected = False Then
            Me.ToolStripStatusLabel1.Text = "Not connected"
            updateScreen = True
            Return
        End If

        If neo.OnDate = False Then
            Me.ToolStripStatusLabel1.Text = "Retrieving data"
            updateScreen = True
            Return
        End If

        ' Text set by MuestraMensajeInfo stays for 5 seconds and is cleared here. This only runs
        ' while the device is connected and its data is current.
        If DateTime.Now.CompareTo(clearTextTime) > 0 Then Me.ToolStripStatusLabel1.Text = ""

        If updateScreen Then updateScreen = False

    End Sub

    Private Sub EventDataOnDate() Handles neo.data_On_Date
        updateScreen = True
    End Sub

    Private Sub MuestraMensajeInfo(ByVal msg As String)
        If msg Is Nothing Then Return
        Me.ToolStripStatusLabel1.Text = msg
        clearTextTime = DateTime.Now.AddSeconds(5)
    End Sub

#End Region

#Region "Actions"

    Private Sub AddTrace(ByVal ip As String, ByVal trace As String)
        ' The trace number is based on the row count, starting at 1. For example, with 3 rows the
        ' new row is number 4 at index 3, and that index is scrolled into view.
        Dim trace_num As UInt16 = Me.dgTraces.RowCount + 1
        Dim now As DateTime = DateTime.Now
        ' Uses a 12-hour clock with no AM/PM, for example "3:07:05, 042 ms".
        Dim timestamp As String = now.ToString("h:mm:ss") & ", " & now.Millisecond.ToString("D3") & " ms"
        dgTraces.Rows.Add(New Object() {trace_num, timestamp, ip, trace})
        Me.dgTraces.FirstDisplayedScrollingRowIndex = trace_num - 1
        ' Mono stores FirstDisplayedScrollingRowIndex without scrolling; a current cell scrolls there.
        Me.dgTraces.CurrentCell = Me.dgTraces.Rows(trace_num - 1).Cells(0)
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        dgTraces.Rows.Clear()
    End Sub

    Private Sub btnPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPing.Click
        neo.foSetTracePing()
    End Sub

    Private Sub btnAddDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDevice.Click
        ' Setting the upper bound to the old Length adds exactly one slot and keeps the existing
        ' sockets.
        ReDim Preserve sockets(sockets.Length)
        sockets(sockets.Length - 1) = New MELDAREL.Tools.UDP()
        With sockets(sockets.Length - 1)
            .LocalPort = formNeoTrace.TRACE_PORT
            .RemoteHost = My.Settings.TraceDeviceIP
            .RemotePort = 60000

            ' A local copy is captured so each handler passes its own socket, not whatever the
            ' last array slot holds later.
            Dim socket As MELDAREL.Tools.UDP = sockets(sockets.Length - 1)
            AddHandler .DataArrival, Sub(totalBytes As UInt16) DataArrivalEventHandler(socket, totalBytes)

            .Bind()
        End With
    End Sub

#End Region

#Region "UDP Network"

    Private Sub DataArrivalEventHandler(ByVal socket As MELDAREL.Tools.UDP, ByVal totalBytes As UInt16)
        Dim trace As String = String.Empty
        socket.GetData(trace)

        ' The first 16 characters hold the sender address field. A datagram with 16 or fewer
        ' characters has no text after it and is dropped.
        If trace.Length <= 16 Then Return

        Dim msg As stTraceMessage
        msg.ip = trace.Substring(0, 16)
        msg.text = trace.Substring(16, trace.Length - 16)

        ' messageList is shared with Timer1_Tick, so every add and every removal happens while
        ' holding _mutex.
        _mutex.WaitOne()
        messageList.Add(msg)
        _mutex.ReleaseMutex()

    End Sub

#End Region


End Class
