''' <summary>
''' Collects an IP address and a device model choice, then on confirmation passes both to the
''' supplied NEO240EN object through foSetAddFlexnetDevice. Each edit of the address or change of
''' list selection runs UpdateFormStatus, which colors the address red or black and enables the add
''' button only when CheckValidIp passes and an item is selected. Enter in the address box runs the
''' add handler when that button is enabled.
''' </summary>
Public Class formFlexnetAddDevice
    Dim neo As MELDAREL.Device.NEO240EN
    Dim Iniciado As Boolean
    Dim Automatico As Boolean
    Dim parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' Handlers exit until this is set, so events raised inside InitializeComponent do not
        ' reach UpdateFormStatus or neo.
        Iniciado = True
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the form 20 pixels right of and 40 below the given point, e.g. (100, 50) becomes
        ' (120, 90).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        BringToFront()
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub
    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub btnAddDevice_Click(sender As Object, e As EventArgs) Handles btnAddDevice.Click
        If Not Iniciado Then Exit Sub
        Dim neoDevMod As MELDAREL.Device.NEO240EN.NEO_DEVICE_MODELS
        Dim deviceOk As Boolean = True
        ' Indices 0 to 2 map to the three models; any other index, including -1 with nothing
        ' selected, clears deviceOk so nothing is added.
        If ListBox1.SelectedIndex = 0 Then
            neoDevMod = MELDAREL.Device.NEO240EN.NEO_DEVICE_MODELS.MODEL_8120e
        ElseIf ListBox1.SelectedIndex = 1 Then
            neoDevMod = MELDAREL.Device.NEO240EN.NEO_DEVICE_MODELS.MODEL_4250e
        ElseIf ListBox1.SelectedIndex = 2 Then
            neoDevMod = MELDAREL.Device.NEO240EN.NEO_DEVICE_MODELS.MODEL_2500e

        Else
            deviceOk = False
        End If

        If deviceOk And CheckValidIp(txtIP.Text) Then
            neo.foSetAddFlexnetDevice(txtIP.Text, neoDevMod)
        End If
        ' Closes whether or not a device was added, so invalid input is dropped without notice.
        Me.Close()
    End Sub

    Private Sub txtIP_TextChanged(sender As Object, e As EventArgs) Handles txtIP.TextChanged
        If Not Iniciado Then Exit Sub
        UpdateFormStatus()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If Not Iniciado Then Exit Sub
        UpdateFormStatus()

    End Sub
    Private Sub UpdateFormStatus()
        Dim prompOk As Boolean = CheckValidIp(txtIP.Text)
        If prompOk Then
            txtIP.ForeColor = Color.Black
        Else
            txtIP.ForeColor = Color.Red
        End If

        btnAddDevice.Enabled = prompOk And ListBox1.SelectedIndex >= 0
    End Sub

    Private Function CheckValidIp(ipText As String) As Boolean
        Dim ipOk As Net.IPAddress = Nothing
        If ipText Is Nothing Then
            Return False
        End If

        If ipText.Length < 7 Then
            Return False
        End If

        ' Requires exactly three dots, since TryParse alone also accepts short forms such as "10".
        If ipText.Split("."c).Length - 1 <> 3 Then
            Return False
        End If

        If Not Net.IPAddress.TryParse(ipText, ipOk) Then
            Return False
        End If
        Return True

    End Function

    Private Sub txtIP_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Suppresses the Enter character so the text box does not process it.
            e.Handled = True

            If btnAddDevice.Enabled Then
                btnAddDevice_Click(Nothing, Nothing)
            End If
        End If


    End Sub

End Class
