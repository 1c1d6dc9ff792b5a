' Lets the user type a string of hex bytes and write it to a register of one of two DSPs on a
' connected NEO240EN device. The constructor keeps the device and the caller's screen point, and
' the Load handler uses that point to place the window. Each edit upper-cases the text and turns
' it red when it holds characters other than hex digits and separators. Send repeats that check
' and picks DSP 1 or 2 from the radio button. It then converts the text to bytes and passes them
' with the register address from the numeric box. Escape or Back closes the form.
Imports MELDAREL.Device

Public Class formAdauTest

    Private neo As NEO240EN
    Private Iniciado As Boolean
    Private Automatico As Boolean
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' The window opens 20 pixels right and 40 down from the point passed to the constructor,
        ' so (100,100) gives (120,140).
        Location = Point.Add(parentLoc, New Size(20, 40))
        BringToFront()
    End Sub

    '-------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Sub form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub textValue_TextChanged(sender As Object, e As EventArgs) Handles textValue.TextChanged

        Dim pos As Integer

        ' Assigning Text moves the caret, so its position is saved and put back to keep typing in
        ' place.
        pos = textValue.SelectionStart()
        textValue.Text = textValue.Text.ToUpper
        textValue.SelectionStart = pos

        If IsValidHexadecimalText(textValue.Text) Then
            textValue.ForeColor = Color.Black
        Else
            textValue.ForeColor = Color.Red
        End If

    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Function IsValidHexadecimalText(ByVal text As String) As Boolean

        Dim tempValid As Boolean = True
        Dim strHexadecimal As String = "0123456789ABCDEF ,;.:-"
        Dim kar As Char

        ' Only the upper-case digits 0-9 and A-F and the separators ConvertHexCodes2Bytes splits on
        ' pass, so this relies on the text being upper-cased first.
        For Each kar In text
            If strHexadecimal.IndexOf(kar) < 0 Then
                tempValid = False
                Exit For
            End If
        Next

        Return tempValid

    End Function
    '-------------------------------------------------------------------------------------------------------
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim dsp As Byte

        ' Text made only of separators passes this check and converts to an empty byte array.
        If textValue.Text.Length <= 0 Or Not IsValidHexadecimalText(textValue.Text) Then
            Exit Sub
        End If

        If neo Is Nothing Then
            Exit Sub
        End If

        If Not neo.Connected Then
            Exit Sub
        End If

        If rbDsp1.Checked Then
            dsp = 1
        Else
            dsp = 2
        End If

        neo.foSetWriteAdauRegister(dsp, numRegAddr.Value, ConvertHexCodes2Bytes(textValue.Text))

    End Sub
    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
    Private Function ConvertHexCodes2Bytes(ByVal txt As String) As Byte()

        Dim mask As String = " ,;.:-"
        Dim strHexadecimal As String = "0123456789ABCDEF"
        Dim tempBytes() As Byte = Nothing
        Dim strDataword As String = ""
        Dim kk As UInt16
        Dim dataword As UInt16

        If txt Is Nothing Then
            Return Nothing
        Else
            If Not IsValidHexadecimalText(txt) Then
                Return Nothing
            End If
        End If

        ' Splits the text into groups at any separator and gives each odd-length group a leading
        ' 0, so "A 1B2" becomes "0A" and "01B2", joined as "0A01B2".
        While txt <> ""

            If txt.IndexOfAny(mask) >= 0 Then
                dataword = txt.IndexOfAny(mask)
            Else
                dataword = txt.Length()
            End If

            ' A zero index means the text starts with a separator, so leading and repeated
            ' separators are dropped one character at a time.
            If dataword = 0 Then
                txt = txt.Substring(1)
            ElseIf dataword Mod 2 > 0 Then
                txt = "0" & txt
            Else
                strDataword &= txt.Substring(0, dataword)
                If dataword = txt.Length Then
                    ' In VB, Nothing compares equal to "", so this ends the loop.
                    txt = Nothing
                Else
                    txt = txt.Substring(dataword + 1)
                End If
            End If
        End While

        If strDataword IsNot Nothing Then
            ' Every appended group has even length, so the string holds whole bytes; an empty
            ' string gives an upper bound of -1, an empty array.
            ReDim tempBytes((strDataword.Length() / 2) - 1)

            For dataword = 0 To strDataword.Length - 1 Step 2
                kk = dataword / 2
                ' Each digit pair becomes one byte from the digits' positions in the table, so
                ' "B2" gives 16*11+2 = 178.
                tempBytes(kk) = 16 * strHexadecimal.IndexOf(strDataword(dataword))
                tempBytes(kk) += strHexadecimal.IndexOf(strDataword(dataword + 1))
            Next
        End If

        Return tempBytes

    End Function
    '--------------------------------------------------------------------------------------------------------

End Class
