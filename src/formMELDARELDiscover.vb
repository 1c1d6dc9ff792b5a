Imports MELDAREL.Device
Imports System.Net

''' <summary>
''' Discover tool: tries every address of the range the user gives and lists the units that answer
''' there (address, model, serial, master or extension).
''' </summary>
Public Class formMELDARELDiscover

    ' Ticks of Timer1 (500 ms) given to the units to answer, and the widest range tried at once.
    Private Const TICKS_ESPERA As Integer = 4
    Private Const MAX_DIRECCIONES As Integer = 254

    ' One device object per address tried, while a search runs.
    Private sondas As New List(Of NEO240EN)
    Private direcciones As New List(Of String)
    Private ticks As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A dotted IPv4 address as a number, or -1 when the text is not one.
    ''' </summary>
    Private Function IpValue(ByVal texto As String) As Long
        Dim address As IPAddress = Nothing
        If texto.Split(".").Length <> 4 Then Return -1
        If Not IPAddress.TryParse(texto, address) Then Return -1
        Dim b() As Byte = address.GetAddressBytes()
        Return (CLng(b(0)) << 24) Or (CLng(b(1)) << 16) Or (CLng(b(2)) << 8) Or b(3)
    End Function

    Private Sub btnDiscover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscover.Click
        Dim desde, hasta, ip As Long

        desde = IpValue(textFrom.Text)
        hasta = IpValue(textTo.Text)
        If (desde < 0) Or (hasta < desde) Or (hasta - desde >= MAX_DIRECCIONES) Then
            labelStatus.Text = "Invalid range (at most " & MAX_DIRECCIONES & " addresses)"
            Return
        End If

        listDevices.Items.Clear()
        For ip = desde To hasta
            Dim neo As New NEO240EN
            Dim direccion As String = ((ip >> 24) And 255) & "." & ((ip >> 16) And 255) & "." & ((ip >> 8) And 255) & "." & (ip And 255)
            neo.foConnect(direccion, 60000, False)
            sondas.Add(neo)
            direcciones.Add(direccion)
        Next

        ticks = 0
        btnDiscover.Enabled = False
        labelStatus.Text = "Searching..."
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Once the wait is over, lists the addresses where a unit answered and closes every connection.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ticks += 1
        If ticks < TICKS_ESPERA Then Return
        Timer1.Stop()
        CerrarSondas(True)
        labelStatus.Text = listDevices.Items.Count & " unit(s) found"
        btnDiscover.Enabled = True
    End Sub

    Private Sub CerrarSondas(ByVal listar As Boolean)
        Dim i As Integer
        For i = 0 To sondas.Count - 1
            If listar And sondas(i).Connected Then
                With sondas(i).NeoConfig.deviceInfo
                    listDevices.Items.Add(direcciones(i) & "   " & .modelo & "   " & .serial & "   " & If(.master, "master", "extension"))
                End With
            End If
            sondas(i).pClose()
        Next
        sondas.Clear()
        direcciones.Clear()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
        CerrarSondas(False)
    End Sub

End Class
