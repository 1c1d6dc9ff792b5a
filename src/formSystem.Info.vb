' Shows a connected NEO device's network settings, device information and system status, and sends
' the operator's edits back through the foSet calls on neo. When neo raises data_On_Date, the form
' only sets need2Update. Timer1_Tick later calls UpdateInfoOnForm, which fills every control while
' Automatico is True. Most change handlers exit while Automatico is set, so values loaded from the
' device are not echoed back to it. Outside that window, the handlers check that neo exists and is
' connected, and most also require Iniciado, before calling one setter. The state shared across
' all of this is neo, Iniciado, Automatico and need2Update.
Imports System.Net
Imports NeoDefs
Imports LXP4BASE
Imports MELDAREL.Device
Imports MELDAREL.SOCK
Imports System.Linq

Imports System
Imports System.Windows.Forms
Imports MELDAREL.Audio

Partial Public Class formSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies neo.NeoConfig into the controls. It runs from Timer1_Tick whenever need2Update is
    ''' set.
    ''' </summary>
    Private Sub UpdateInfoOnForm()
        ' Any runtime error jumps to Salir, which skips the reset of need2Update at the end of the
        ' routine. The flag stays True, so the next timer tick tries the whole refresh again.
        On Error GoTo Salir

        If neo Is Nothing Then Exit Sub
        If Not Iniciado Then Exit Sub


        If Not neo.Connected Then Exit Sub
        ' Returns before touching any control unless both the Ethernet data and the device-info
        ' data are up to date. need2Update stays set, so the timer keeps retrying until both have
        ' arrived.
        If Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.DATA_VER_ETHERNET) Then Exit Sub
        If Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.DATA_VER_DEVICE_INFO) Then Exit Sub

        ' Setting controls from code raises their Changed events. With Automatico True, those
        ' handlers exit instead of writing the same values back to the device.
        Automatico = True

        ' Display NEO Configuration 
        numVlanData.Value = neo.NeoConfig.ethConfig.vlan_datos
        ' A stored VLAN outside the NumericUpDown range throws here. Control then goes to Salir
        ' and the rest of the form is not filled.
        numVlanAudio.Value = neo.NeoConfig.ethConfig.vlan_audio
        Dim aux As Byte
        labelIP.Text = String.Empty
        For Each aux In neo.NeoConfig.ethConfig.ip
            labelIP.Text &= aux.ToString("D3") & "."
        Next
        labelIP.Text = labelIP.Text.Substring(0, labelIP.Text.Length - 1)
        labelSubMask.Text = String.Empty
        For Each aux In neo.NeoConfig.ethConfig.mask
            labelSubMask.Text &= aux.ToString("D3") & "."
        Next
        labelSubMask.Text = labelSubMask.Text.Substring(0, labelSubMask.Text.Length - 1)
        labelDNS.Text = String.Empty
        For Each aux In neo.NeoConfig.ethConfig.dns
            labelDNS.Text &= aux.ToString("D3") & "."
        Next
        labelDNS.Text = labelDNS.Text.Substring(0, labelDNS.Text.Length - 1)
        labelGateway.Text = String.Empty
        For Each aux In neo.NeoConfig.ethConfig.gateway
            labelGateway.Text &= aux.ToString("D3") & "."
        Next
        labelGateway.Text = labelGateway.Text.Substring(0, labelGateway.Text.Length - 1)

        labelBLver.Text = neo.NeoConfig.deviceInfo.bootloader_ver
        ' Shows the application version followed by the build number, for example "x  (build 57)".
        labelAP.Text = neo.NeoConfig.deviceInfo.ap_ver & "  (build " & neo.NeoConfig.deviceInfo.build.ToString & ")"
        labelOS.Text = neo.NeoConfig.deviceInfo.so_ver
        labelModel.Text = neo.NeoConfig.deviceInfo.modelo
        ' Only the flexnet and standalone model codes add a suffix. Any other code shows the model
        ' text as it is.
        If neo.NeoConfig.deviceInfo.modelCode = NEO240EN.NEO_DEVICE_MODELS.MODEL_FLEXNET Then
            labelModel.Text &= " (flexnet)"
        ElseIf neo.NeoConfig.deviceInfo.modelCode = NEO240EN.NEO_DEVICE_MODELS.MODEL_STANDALONE Then
            labelModel.Text &= " (standalone)"
        End If
        textSerial.Text = neo.NeoConfig.deviceInfo.serial
        textPlace.Text = neo.NeoConfig.deviceInfo.place
        ' Shows the installation version as eight hex digits, so 255 appears as "0x000000FF".
        labelInstallationVer.Text = String.Concat("0x", neo.NeoConfig.deviceInfo.installationVersion.ToString("X8"))
        Dim mac As Byte
        labelMAC.Text = String.Empty
        ' Only the MAC address is checked for Nothing before looping. Each byte becomes two hex
        ' digits joined by colons, so 0, 26, 255 give "00:1A:FF".
        If neo.NeoConfig.deviceInfo.mac IsNot Nothing Then
            For Each mac In neo.NeoConfig.deviceInfo.mac
                labelMAC.Text &= mac.ToString("X2") & ":"
            Next
            labelMAC.Text = labelMAC.Text.Substring(0, labelMAC.Text.Length - 1)
        End If
        ' passL2 is parsed as a number here. For example, "0042" gives 42, and non-numeric text
        ' throws to Salir.
        numPassL2.Value = Convert.ToUInt16(neo.NeoConfig.deviceInfo.passL2)
        numPassL3.Value = Convert.ToUInt16(neo.NeoConfig.deviceInfo.passL3)
        ' This flag and the ones after it are ANDed with master, so a device that is not master
        ' always shows them unchecked.
        checkPassL2.Checked = neo.NeoConfig.deviceInfo.passL2Enable And neo.NeoConfig.deviceInfo.master
        checkPassL3.Checked = neo.NeoConfig.deviceInfo.passL3Enable And neo.NeoConfig.deviceInfo.master
        checkUnderSimeCtrl.Checked = neo.NeoConfig.deviceInfo.sysUnderSimeControl And neo.NeoConfig.deviceInfo.master
        checkPAMicInVA.Checked = neo.NeoConfig.deviceInfo.PA_MIC_in_VA_Enable And neo.NeoConfig.deviceInfo.master
        checkPASrcInVA.Checked = neo.NeoConfig.deviceInfo.PA_SRC_in_VA_Enable And neo.NeoConfig.deviceInfo.master
        checkPASrcInBatt.Checked = neo.NeoConfig.deviceInfo.PA_SRC_in_Batt_Enable And neo.NeoConfig.deviceInfo.master
        checkDingDongPA.Checked = neo.NeoConfig.deviceInfo.Ptt_ding_dong_in_PA And neo.NeoConfig.deviceInfo.master
        checkDingDongVA.Checked = neo.NeoConfig.deviceInfo.Ptt_ding_dong_in_VA And neo.NeoConfig.deviceInfo.master
        checkDisablePttSupervision.Checked = neo.NeoConfig.deviceInfo.Ptt_supervision_disabled And neo.NeoConfig.deviceInfo.master
        ' The system-beep flag is the only one here not ANDed with master. It shows the device
        ' value on any device.
        checkDisableSystemBeep.Checked = neo.NeoConfig.deviceInfo.Disable_system_beep
        checkDisableDinamicLimiters.Checked = neo.NeoConfig.deviceInfo.Disable_dinamic_limiters And neo.NeoConfig.deviceInfo.master
        checkEnableXAudio.Checked = neo.NeoConfig.deviceInfo.enablePortXAudioOnEMG And neo.NeoConfig.deviceInfo.master
        checkEnableXData.Checked = neo.NeoConfig.deviceInfo.enablePortXDataOnEMG And neo.NeoConfig.deviceInfo.master
        checkEnableUserLog.Checked = neo.NeoConfig.deviceInfo.enableUserLog And neo.NeoConfig.deviceInfo.master
        ' Screen-saver values are loaded only for a master device. Otherwise the three controls
        ' keep whatever they showed before.
        If neo.NeoConfig.deviceInfo.master Then
            checkScreenSaverEnable.Checked = neo.NeoConfig.deviceInfo.ScreenSaver.enable And neo.NeoConfig.deviceInfo.master
            numScreenSaverLO.Value = neo.NeoConfig.deviceInfo.ScreenSaver.loLevel
            numScreenSaverHI.Value = neo.NeoConfig.deviceInfo.ScreenSaver.hiLevel
        End If

        ' Every status label is first reset to black. Each then gets its boolean as text ("True"
        ' or "False") and is turned blue only when that value is True. This order stops a label
        ' from staying blue after its flag clears.
        labelACSIMode.ForeColor = Color.Black
        labelEMG.ForeColor = Color.Black
        labelFLT.ForeColor = Color.Black
        labelDIS.ForeColor = Color.Black
        labelEMGECI.ForeColor = Color.Black
        labelEMGEvent.ForeColor = Color.Black
        labelEMGFr.ForeColor = Color.Black
        labelEMGNet.ForeColor = Color.Black
        labelEMGBeep.ForeColor = Color.Black
        labelFLTBeep.ForeColor = Color.Black
        labelTestMode.ForeColor = Color.Black
        labelEMGsrcALERT.ForeColor = Color.Black
        labelEMGsrcEMIC.ForeColor = Color.Black
        labelEMGsrcEVAC.ForeColor = Color.Black
        labelRecordPlaying.ForeColor = Color.Black

        labelACSIMode.Text = neo.NeoConfig.systemStatus.ACSI_Mode.ToString
        labelEMG.Text = neo.NeoConfig.systemStatus.EMG_Active.ToString
        labelFLT.Text = neo.NeoConfig.systemStatus.FLT_Active.ToString
        labelDIS.Text = neo.NeoConfig.systemStatus.DIS_Active.ToString
        labelEMGECI.Text = neo.NeoConfig.systemStatus.EMG_From_ECI.ToString
        labelEMGEvent.Text = neo.NeoConfig.systemStatus.EMG_From_Event.ToString
        labelEMGFr.Text = neo.NeoConfig.systemStatus.EMG_From_FR.ToString
        labelEMGNet.Text = neo.NeoConfig.systemStatus.EMG_From_NET.ToString
        labelEMGBeep.Text = neo.NeoConfig.systemStatus.EMG_Beep_Active.ToString
        labelFLTBeep.Text = neo.NeoConfig.systemStatus.FLT_Beep_Active.ToString
        labelTestMode.Text = neo.NeoConfig.systemStatus.Test_Mode.ToString
        labelEMGsrcALERT.Text = neo.NeoConfig.systemStatus.EMG_Source_ALERT.ToString
        labelEMGsrcEMIC.Text = neo.NeoConfig.systemStatus.EMG_Source_EMIC.ToString
        labelEMGsrcEVAC.Text = neo.NeoConfig.systemStatus.EMG_Source_EVAC.ToString
        labelRecordPlaying.Text = neo.NeoConfig.systemStatus.Record_Playing.ToString


        If neo.NeoConfig.systemStatus.ACSI_Mode Then labelACSIMode.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_Active Then labelEMG.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.FLT_Active Then labelFLT.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.DIS_Active Then labelDIS.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_From_ECI Then labelEMGECI.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_From_Event Then labelEMGEvent.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_From_FR Then labelEMGFr.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_From_NET Then labelEMGNet.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_Beep_Active Then labelEMGBeep.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.FLT_Beep_Active Then labelFLTBeep.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.Test_Mode Then labelTestMode.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_Source_ALERT Then labelEMGsrcALERT.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_Source_EMIC Then labelEMGsrcEMIC.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.EMG_Source_EVAC Then labelEMGsrcEVAC.ForeColor = Color.Blue
        If neo.NeoConfig.systemStatus.Record_Playing Then labelRecordPlaying.ForeColor = Color.Blue

        numConductorPriority.Value = neo.NeoConfig.deviceInfo.conductorPriority
        ' This line is reached only when every step above succeeded, so an error leaves the
        ' refresh pending.
        need2Update = False
Salir:
        ' Runs on both the normal path and the error path, so the change handlers are never left
        ' blocked.
        Automatico = False
    End Sub


    ''' <summary>
    ''' Runs periodically and does not check Iniciado, which UpdateInfoOnForm checks itself. Each
    ''' tick re-enables the master-only panels, refreshes the data-versions grid and, if flagged,
    ''' repaints the form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        PanelMasterSpecialFeat1.Enabled = neo.NeoConfig.deviceInfo.master
        PanelMasterSpecialFeat2.Enabled = neo.NeoConfig.deviceInfo.master

        ' The control is enabled from firmware version 121. A value of 120 disables it and 121
        ' enables it, the same threshold the handler checks before sending.
        checkUnderSimeCtrl.Enabled = neo.NeoConfig.deviceInfo.etxFwVer >= 121

        dgDataVersions_Update()
        If need2Update Then
            UpdateInfoOnForm()
        End If

Salir:
    End Sub


    ''' <summary>
    ''' The event only records that new data exists. The form is repainted on the next Timer1_Tick.
    ''' </summary>
    Private Sub DataOnDateEvent() Handles neo.data_On_Date
        need2Update = True
    End Sub
  
    ''' <summary>
    ''' Each checkbox handler below follows one pattern. It does nothing before initialisation,
    ''' while UpdateInfoOnForm is filling the form, or while disconnected; otherwise it sends the
    ''' new checked state as the first argument and False as the second.
    ''' </summary>
    Private Sub checkPassL2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPassL2.CheckedChanged
        If neo Is Nothing Then Exit Sub
        ' VB's Or evaluates every operand, which still works here because neo was already
        ' confirmed non-null above.
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetPassL2Enable(checkPassL2.Checked, False)

Salir:
    End Sub
    
    Private Sub checkPassL3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPassL3.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetPassL3Enable(checkPassL3.Checked, False)

Salir:
    End Sub

    Private Sub checkUnderSimeCtrl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkUnderSimeCtrl.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        ' The firmware check is repeated so the setting is sent only when the device reports
        ' version 121 or later, independent of the checkbox's Enabled state.
        If neo.NeoConfig.deviceInfo.etxFwVer >= 121 Then
            neo.foSetSysUnderSimeControl(checkUnderSimeCtrl.Checked, False)
        End If

Salir:
    End Sub

    Private Sub checkPAMicInVA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPAMicInVA.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetPAMicInVAEnable(checkPAMicInVA.Checked, False)

Salir:
    End Sub

    Private Sub checkPASrcInVA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPASrcInVA.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetPASrcInVAEnable(checkPASrcInVA.Checked, False)

Salir:
    End Sub

    Private Sub checkPASrcInBatt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPASrcInBatt.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetPASrcInBattEnable(checkPASrcInBatt.Checked, False)

Salir:
    End Sub

    Private Sub checkDingDongPA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkDingDongPA.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetDingDongInPAEnable(checkDingDongPA.Checked, False)

Salir:
    End Sub

    Private Sub checkDingDongVA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkDingDongVA.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        neo.foSetDingDongInVAEnable(checkDingDongVA.Checked, False)

Salir:
    End Sub

    Private Sub checkDisablePttSupervision_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkDisablePttSupervision.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        ' The state is passed straight through: Checked True asks the device to disable PTT
        ' supervision.
        neo.foSetPttMicSupervisionDisable(checkDisablePttSupervision.Checked, False)

Salir:
    End Sub

    Private Sub checkDisableSystemBeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkDisableSystemBeep.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        neo.foSetSystemBeepDisable(checkDisableSystemBeep.Checked, False)

Salir:
    End Sub

    Private Sub checkDinamicLimiters_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkDisableDinamicLimiters.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        neo.foSetDinamicLimitersDisable(checkDisableDinamicLimiters.Checked, False)

Salir:
    End Sub

    Private Sub checkEnableXAudio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEnableXAudio.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        neo.foSetEnablePortXAudioOnEMG(checkEnableXAudio.Checked, False)
Salir:
    End Sub

    Private Sub checkEnableXData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEnableXData.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        neo.foSetEnablePortXDataOnEMG(checkEnableXData.Checked, False)

Salir:
    End Sub

    Private Sub checkUserLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEnableUserLog.CheckedChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub

        neo.foSetUserLogEnable(checkEnableUserLog.Checked, False)

Salir:
    End Sub

    Private Sub numPassL2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPassL2.ValueChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        ' Pads the number to four digits, so 42 becomes "0042", to match the stored passL2 text.
        ' The value is sent only when it differs, so re-showing the device's own value sends
        ' nothing.
        Dim StrAux As String = numPassL2.Value.ToString("0000")
        If StrAux <> neo.NeoConfig.deviceInfo.passL2 Then
            neo.foSetPassL2(StrAux, False)
        End If

Salir:
    End Sub

    Private Sub numPassL3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPassL3.ValueChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        ' Uses the same four-digit padding and compare-before-send rule as the L2 password.
        Dim StrAux As String = numPassL3.Value.ToString("0000")
        If StrAux <> neo.NeoConfig.deviceInfo.passL3 Then
            neo.foSetPassL3(StrAux, False)
        End If

Salir:
    End Sub

    ''' <summary>
    ''' Automatico is raised around the cleanup because assigning textSerial.Text inside it raises
    ''' TextChanged again. The flag makes that nested call exit at the guard.
    ''' </summary>
    Private Sub textSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textSerial.TextChanged
        If neo Is Nothing Then Exit Sub
        If Not Iniciado Or Automatico Or Not neo.Connected Then Exit Sub
        Automatico = True

        CleanSerialNum()

Salir:
        Automatico = False
    End Sub

    ''' <summary>
    ''' Keeps only the digits 0-9 in the serial box and repositions the cursor. For example, typing
    ''' "12a3" with the cursor at 3 (after "a") leaves "123" with the cursor at 2. The cursor moves
    ''' back one place at most, even when several characters were removed, as in a paste.
    ''' </summary>
    Private Sub CleanSerialNum()
        Dim valid As String = "0123456789"
        Dim newStr As String = String.Empty
        Dim CursorStart As Integer = textSerial.SelectionStart
        Dim Borro As Boolean = False
        For Each c As Char In textSerial.Text
            If valid.IndexOf(c) >= 0 Then
                newStr &= c
            Else
                Borro = True
            End If
        Next
        textSerial.Text = newStr
        If Borro And CursorStart > 0 Then
            CursorStart -= 1
        End If
        ' Clamps the cursor to the end when the shortened text is no longer than the saved
        ' position.
        If CursorStart < textSerial.Text.Length Then
            textSerial.SelectionStart = CursorStart
        Else
            textSerial.SelectionStart = textSerial.Text.Length
        End If
Salir:
    End Sub

    Private Sub btnSetSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSerial.Click
        If Not Iniciado Or Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' Sends the digits-only serial only when the box is not empty.
        If textSerial.TextLength <= 0 Then Exit Sub
        neo.foSetSerialNumber(textSerial.Text, False)

Salir:
    End Sub

    Private Sub btnSetPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPlace.Click
        If Not Iniciado Or Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' The place text is sent as entered, including when it is empty.
        neo.foSetPlace(textPlace.Text, False)

Salir:
    End Sub

    ''' <summary>
    ''' One handler serves both VLAN boxes. Equal values turn both boxes red, show the error label
    ''' and send nothing; different values restore black and send both together. For example, data
    ''' 10 and audio 10 send nothing, and changing audio to 20 sends (10, 20).
    ''' </summary>
    Private Sub numVlanData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numVlanData.ValueChanged, numVlanAudio.ValueChanged
        If Not Iniciado Or Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If numVlanData.Value = numVlanAudio.Value Then
            numVlanAudio.ForeColor = Color.Red
            numVlanData.ForeColor = Color.Red
            LabelVLANError.Visible = True
        Else
            numVlanAudio.ForeColor = Color.Black
            numVlanData.ForeColor = Color.Black
            LabelVLANError.Visible = False
            neo.foSetVLAN(Convert.ToUInt16(numVlanData.Value), Convert.ToUInt16(numVlanAudio.Value))
        End If

Salir:
    End Sub

    Private Sub numConductorPriority_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numConductorPriority.ValueChanged
        If Not Iniciado Or Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        ' The priority is sent on every user change, with no compare against the stored device
        ' value.
        neo.foSetConductorPriority(Convert.ToByte(numConductorPriority.Value))

Salir:

    End Sub

    Private Sub btnVLANDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVLANDefault.Click
        If Not Iniciado Or Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        neo.foSetVLANDefault()

Salir:

    End Sub

    Private Sub btnLoadFactoryDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFactoryDefaults.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' Unlike the other handlers, this one ignores Iniciado and Automatico. The reset is sent
        ' only after the operator confirms with OK, passing whether the Ethernet configuration
        ' should be kept.
        If MessageBox.Show("You are about to clear all existing configuration. NEO device will reboot. Confirm?", "NEO Factory Reset", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            neo.foSetFactoryReset(checkKeepEthConfig.Checked)
        End If

Salir:

    End Sub

    ''' <summary>
    ''' One handler covers the enable box and both level boxes, so any change sends all three
    ''' values. Note the argument order: HI comes before LO. Only Automatico suppresses the call;
    ''' Iniciado is not checked.
    ''' </summary>
    Private Sub checkScreenSaverEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkScreenSaverEnable.CheckedChanged, numScreenSaverLO.ValueChanged, numScreenSaverHI.ValueChanged
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If Automatico Then Exit Sub

        neo.foSetScreenSaverConfig(checkScreenSaverEnable.Checked, Convert.ToByte(numScreenSaverHI.Value), Convert.ToByte(numScreenSaverLO.Value))

Salir:

    End Sub
End Class
