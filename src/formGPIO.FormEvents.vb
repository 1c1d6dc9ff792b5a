' Handles the GPIO form's user events: placing it offset from its parent, closing it, and toggling
' pin direction labels. Both close paths first turn off GPIO data sync on neo when neo exists. A
' direction click updates the label at once, then sends the pin config only while neo is
' connected.
#Region "Imports"

Imports System.Math
Imports System.Threading.Timer
Imports MELDAREL.Device

#End Region

Partial Public Class formGPIO
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub formLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Offsets the window 20 pixels right and 40 down from parentLoc.
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    ' Close the form
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        If neo IsNot Nothing Then neo.SetParameterSyncEnable(NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION, False)
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If neo IsNot Nothing Then neo.SetParameterSyncEnable(NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION, False)
            Me.Close()
        End If
    End Sub

    ' If the GPIO Pins labels are clicked we set the pin direction
    Private Sub GPIO_Pin_Dir_click(sender As Object, e As EventArgs) Handles labelDir1.Click, labelDir2.Click, labelDir3.Click, labelDir4.Click, labelDir5.Click, labelDir6.Click, labelDir7.Click, labelDir8.Click, labelDir9.Click, labelDir10.Click, labelDir11.Click, labelDir12.Click, labelDir13.Click, labelDir14.Click, labelDir15.Click, labelDir16.Click
        ' IndexOf is zero-based, so the label at index 2 gives pin 3; pin minus one indexes both
        ' labelsDir and labelsVal.
        Dim pin As Byte = labelsDir.IndexOf(sender) + 1
        Dim value, dir As Byte

        ' Set the value and initial direction after the click
        If (labelsVal(pin - 1).Text = textoHigh) Then
            value = 1
        Else
            value = 0
        End If

        ' A pin showing In becomes Out and is sent as dir 0; any other text becomes In and is sent
        ' as dir 1.
        If (sender.Text = textoIn) Then
            dir = 0
            labelsDir(pin - 1).Text = textoOut
            labelsDir(pin - 1).ForeColor = textoOutColor
        Else
            dir = 1
            labelsDir(pin - 1).Text = textoIn
            labelsDir(pin - 1).ForeColor = textoInColor
        End If

        ' send data to neo
        If neo IsNot Nothing AndAlso neo.Connected Then
            neo.foSetGPIOPinConfig(pin, dir, value, False)
        End If
    End Sub
#End Region

End Class
