' Reconfigures the main form's controls for either a master unit or an extension unit, which may
' or may not be 8-channel. SwitchFormMode enables or hides buttons, outputs and inputs, relabels
' the first input, and moves the upper input controls using the stored position arrays. It then
' saves the chosen mode in form-level flags. A byte-sized enum of event codes sits alongside.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Master turns everything on; otherwise inputs 1-7 are hidden and unchecked, and the upper
    ''' outputs and inputs appear only when extension8ch is True.
    ''' </summary>
    Private Sub SwitchFormMode(ByVal master As Boolean, Optional ByVal extension8ch As Boolean = True)
        Dim i As Integer

        'Elementos Master o extensor 8 Ch

        'formulario principal
        btnPresets.Enabled = master
        btnAudioMsg.Enabled = master
        btnEvents.Enabled = master
        btnFlexnet.Enabled = master
        btnSerialPorts.Enabled = master
        btnAcsi.Enabled = master

        chkOutput5.Visible = master Or extension8ch
        chkOutput6.Visible = master Or extension8ch
        chkOutput7.Visible = master Or extension8ch
        chkOutput8.Visible = master Or extension8ch
        chkOutput9.Visible = master

        btnOutConf5.Visible = master Or extension8ch
        btnOutConf6.Visible = master Or extension8ch
        btnOutConf7.Visible = master Or extension8ch
        btnOutConf8.Visible = master Or extension8ch
        btnOutConf9.Visible = master

        chkOutput10.Visible = master
        btnOutConf10.Visible = master

        lineas(8).Visible = master
        lineas(9).Visible = master


        numTestTxBundle.Enabled = master
        labelTxBundle.Enabled = master

        'Elementos Master o Extensor
        LabelExtensionInfo.Text = "NEO Extension"
        LabelExtensionInfo.Visible = Not master
        LabelExtensionUnlink.Visible = Not master
        LabelExtensionConnection.Visible = Not master
        If master Then LabelExtensionConnection.Visible = False

        'formulario principal
        btnInConf1.Visible = master
        btnInConf2.Enabled = master
        btnInConf3.Enabled = master
        btnInConf4.Enabled = master
        btnInConf5.Enabled = master
        btnInConf6.Enabled = master
        btnInConf7.Enabled = master
        btnInConf8.Enabled = master

        If master Then
            entradas(0).Text = "INPUT 1"
            entradas(0).Enabled = True
        Else
            ' In extension mode the first input becomes a priority input that is unchecked and
            ' cannot be toggled.
            entradas(0).Text = "PRIO INPUT"
            entradas(0).Checked = False
            entradas(0).Enabled = False
        End If

        For i = 1 To 7
            entradas(i).Visible = master
            entradas_conf(i).Visible = master
            If Not master Then entradas(i).Checked = False
        Next

        ' In extension mode each control moves down seven slots: entradas(8) takes position 1 and
        ' entradas(15) takes position 8, filling the places left by hidden inputs 1-7.
        For i = 8 To 15
            If master Then
                entradas(i).Location = entradas_positions(i)
                entradas_conf(i).Location = entradas_conf_positions(i)
            Else
                entradas(i).Location = entradas_positions(i - 7)
                entradas_conf(i).Location = entradas_conf_positions(i - 7)
            End If
        Next

        ' Without the 8-channel extension, only indices 8 to 11 of this upper group stay visible.
        For i = 12 To 15
            entradas(i).Visible = master Or extension8ch
            entradas_conf(i).Visible = master Or extension8ch
            If Not (master Or extension8ch) Then entradas(i).Checked = False
        Next

        form_Master_Mode = master
        ' A master is always treated as 8-channel, whatever extension8ch says.
        form_Mode_8_Ch = extension8ch Or master
    End Sub

    ''' <summary>
    ''' Values run implicitly from 0 for NONE to 8 for FIRMWARE_UPDATE_ERROR.
    ''' </summary>
    Private Enum NEO_EVENTS As Byte
        NONE = 0
        TRANSFER_ERROR
        TRANSFER_ABORTED
        TRANSFER_DENIED
        TRANSFER_SUCCESS
        TRANSFER_OK_UNPLUG_NEO
        RESET_OCCURED
        FIRMWARE_UPDATE_SUCCESS
        FIRMWARE_UPDATE_ERROR
    End Enum

End Class
