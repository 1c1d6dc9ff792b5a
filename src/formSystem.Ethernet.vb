Partial Public Class formSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to its events; btnSet_Click checks its
    ''' Connected state and sends the new settings through it.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN

    Private Sub formLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form 20 pixels right of and 40 pixels below parentLoc, so a parentLoc of
        ' (100, 50) puts it at (120, 90).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub
    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' A field that is not a number or is above 255 makes Convert.ToByte throw; the user is told
        ' and nothing is sent.
        On Error GoTo badInput

        ' Each array has four elements, indices 0 to 3, and all start at 0.
        Dim my_ip(3) As Byte
        Dim my_sm(3) As Byte
        Dim my_gw(3) As Byte
        Dim my_dns(3) As Byte

        If textIP0.Text.Length = 0 Or textIP1.Text.Length = 0 Or textIP2.Text.Length = 0 Or textIP3.Text.Length = 0 Then
            my_ip(0) = 0
            my_ip(1) = 0
            my_ip(2) = 0
            my_ip(3) = 0
        Else
            ' A value such as "300", "-1" or "abc" throws here and jumps to badInput, so none of
            ' the four addresses is sent.
            my_ip(0) = Convert.ToByte(textIP0.Text)
            my_ip(1) = Convert.ToByte(textIP1.Text)
            my_ip(2) = Convert.ToByte(textIP2.Text)
            my_ip(3) = Convert.ToByte(textIP3.Text)
        End If

        ' The mask, gateway and DNS groups below follow the same blank-means-zero rule.
        If textSM0.Text.Length = 0 Or textSM1.Text.Length = 0 Or textSM2.Text.Length = 0 Or textSM3.Text.Length = 0 Then
            my_sm(0) = 0
            my_sm(1) = 0
            my_sm(2) = 0
            my_sm(3) = 0
        Else
            my_sm(0) = Convert.ToByte(textSM0.Text)
            my_sm(1) = Convert.ToByte(textSM1.Text)
            my_sm(2) = Convert.ToByte(textSM2.Text)
            my_sm(3) = Convert.ToByte(textSM3.Text)
        End If

        If textGW0.Text.Length = 0 Or textGW1.Text.Length = 0 Or textGW2.Text.Length = 0 Or textGW3.Text.Length = 0 Then
            my_gw(0) = 0
            my_gw(1) = 0
            my_gw(2) = 0
            my_gw(3) = 0
        Else
            my_gw(0) = Convert.ToByte(textGW0.Text)
            my_gw(1) = Convert.ToByte(textGW1.Text)
            my_gw(2) = Convert.ToByte(textGW2.Text)
            my_gw(3) = Convert.ToByte(textGW3.Text)
        End If

        If textDNS0.Text.Length = 0 Or textDNS1.Text.Length = 0 Or textDNS2.Text.Length = 0 Or textDNS3.Text.Length = 0 Then
            my_dns(0) = 0
            my_dns(1) = 0
            my_dns(2) = 0
            my_dns(3) = 0
        Else
            my_dns(0) = Convert.ToByte(textDNS0.Text)
            my_dns(1) = Convert.ToByte(textDNS1.Text)
            my_dns(2) = Convert.ToByte(textDNS2.Text)
            my_dns(3) = Convert.ToByte(textDNS3.Text)
        End If

        ' This replaces the badInput handler, so a failure in the device call is skipped silently
        ' rather than reported as bad input.
        On Error Resume Next
        ' When the device is not connected the click does nothing and the user sees no message.
        If neo.Connected Then
            neo.foSetEthernetConfig(my_ip, my_sm, my_gw, my_dns, False)
        End If
        ' Without this exit, a successful run would fall through into the badInput message.
        Exit Sub

badInput:
        MessageBox.Show("Each address field must be a number from 0 to 255.")
    End Sub
End Class
