' Shows and edits the settings of one switch port, moving them between a sNEO240EN_ETX_COMM_PORT
' structure and the controls. SetPortConfig loads the structure into the controls and
' GetPortConfig writes them back into a caller's structure. SetVlanList fills the VLAN combo, and
' should run before SetPortConfig, which selects the default VLAN only if it is already listed.
' The Automatico flag separates code-driven control updates from user edits. Only user edits set
' changesDone and raise ConfigurationChanged.
Imports MELDAREL.Device
Imports MELDAREL.Device.NEO240EN
Public Class formEtxCommSinglePort

    ''' <summary>
    ''' Port edited by this panel; GetPortConfig copies it into port_id.
    ''' </summary>
    Private myPortId As ETX_COMM_PORTS

    Private changesDone As Boolean = False

    ''' <summary>
    ''' While True, every change handler returns at once, so control updates made by code are not
    ''' counted as user edits.
    ''' </summary>
    Private Automatico As Boolean = False

    Public Event ConfigurationChanged()


    ''' <summary>
    ''' True once the user has edited something since construction or the last SetPortConfig.
    ''' </summary>
    Public ReadOnly Property LocalChanges
        Get
            Return changesDone
        End Get
    End Property


    Sub New(ByVal port_Id As ETX_COMM_PORTS)

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        Me.Dock = DockStyle.Fill

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        If port_Id = ETX_COMM_PORTS.ETX_PORT_A Then
            GroupBoxTop.Text = "Port A"
            checkMemberPortA.Checked = True
            checkMemberPortA.Enabled = False
        ElseIf port_Id = ETX_COMM_PORTS.ETX_PORT_B Then
            GroupBoxTop.Text = "Port B"
            checkMemberPortB.Checked = True
            checkMemberPortB.Enabled = False
        ElseIf port_Id = ETX_COMM_PORTS.ETX_PORT_X Then
            GroupBoxTop.Text = "Port X"
            checkMemberPortX.Checked = True
            checkMemberPortX.Enabled = False
        ElseIf port_Id = ETX_COMM_PORTS.ETX_PORT_MCU Then
            GroupBoxTop.Text = "Port MCU (Coldfire)"
            checkMemberPortMCU.Checked = True
            checkMemberPortMCU.Enabled = False
        ElseIf port_Id = ETX_COMM_PORTS.ETX_PORT_DSP Then
            GroupBoxTop.Text = "Port DSP (CM2)"
            checkMemberPortDSP.Checked = True
            checkMemberPortDSP.Enabled = False
        Else
            Me.Close()
        End If

        ' Ticking the membership box above already ran the change handler while Automatico was
        ' False, so the flag is cleared again here.
        changesDone = False
        Automatico = False

        myPortId = port_Id

    End Sub

    Public Sub SetPortConfig(ByVal port_cfg As sNEO240EN_ETX_COMM_PORT)

        Automatico = True

        ' FLAGS
        Me.checkFilter.Checked = port_cfg.filter_enable
        Me.rbInsert.Checked = port_cfg.tag_insert
        Me.rbRemove.Checked = port_cfg.tag_remove
        ' With neither tag flag set, the third option is chosen, for example tag_insert False and
        ' tag_remove False checks rbDoNothing.
        Me.rbDoNothing.Checked = (Not port_cfg.tag_remove) And (Not port_cfg.tag_insert)
        Me.checkDiscardNonPVID.Checked = port_cfg.discard_non_pvid

        ' MEMBER PORTS
        Me.checkMemberPortA.Checked = port_cfg.port_A_member
        Me.checkMemberPortB.Checked = port_cfg.port_B_member
        Me.checkMemberPortX.Checked = port_cfg.port_X_member
        Me.checkMemberPortMCU.Checked = port_cfg.port_MCU_member
        Me.checkMemberPortDSP.Checked = port_cfg.port_DSP_member

        ' DEFAULT VLAN ID & ENABLE
        Me.checkEnabled.Checked = port_cfg.enabled
        ' If def_vlan is not in the list, the combo keeps whatever selection it had before.
        If comboVLAN.Items.IndexOf(port_cfg.def_vlan) >= 0 Then
            Me.comboVLAN.SelectedIndex = comboVLAN.Items.IndexOf(port_cfg.def_vlan)
            Me.comboVLAN.ForeColor = Color.Black
        End If
        If (port_cfg.link) Then
            Me.labelLink.ForeColor = Color.Green
            Me.labelLink.Text = "LINK"
        Else
            Me.labelLink.ForeColor = Color.DarkRed
            Me.labelLink.Text = "NO LINK"
        End If

        changesDone = False
        Automatico = False

    End Sub

    ''' <summary>
    ''' Fills the caller's structure in place; the do-nothing option is stored as both tag flags
    ''' False, and a missing or non-numeric VLAN selection gives def_vlan 0.
    ''' </summary>
    Public Sub GetPortConfig(ByRef port_cfg As sNEO240EN_ETX_COMM_PORT)

        port_cfg.port_id = Me.myPortId

        port_cfg.filter_enable = Me.checkFilter.Checked

        port_cfg.tag_insert = Me.rbInsert.Checked
        port_cfg.tag_remove = Me.rbRemove.Checked
        port_cfg.discard_non_pvid = Me.checkDiscardNonPVID.Checked

        port_cfg.port_A_member = Me.checkMemberPortA.Checked
        port_cfg.port_B_member = Me.checkMemberPortB.Checked
        port_cfg.port_X_member = Me.checkMemberPortX.Checked
        port_cfg.port_MCU_member = Me.checkMemberPortMCU.Checked
        port_cfg.port_DSP_member = Me.checkMemberPortDSP.Checked

        port_cfg.enabled = Me.checkEnabled.Checked
        Dim vid As UInt16
        If (UInt16.TryParse(Me.comboVLAN.SelectedItem, vid)) Then
            port_cfg.def_vlan = vid
        Else
            port_cfg.def_vlan = 0
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the VLAN list while keeping the previous selection when it is still present: with
    ''' 10 selected, the list {5, 10} keeps 10, while {5} leaves no selection and red text.
    ''' </summary>
    Public Sub SetVlanList(ByVal vlans() As UInt16)

        Dim i As Integer
        Dim vlan As UInt16

        If vlans Is Nothing Then
            vlans = New UInt16() {}
        End If

        Automatico = True

        ' With nothing selected, vlan stays 0, so below it is reselected only if 0 is in the new
        ' list.
        If comboVLAN.SelectedItem IsNot Nothing Then
            If Not UInt16.TryParse(comboVLAN.SelectedItem, vlan) Then
                vlan = 0
            End If
        End If

        comboVLAN.Items.Clear()
        For i = 0 To vlans.Length - 1
            comboVLAN.Items.Add(vlans(i))
        Next

        If Array.IndexOf(vlans, vlan) >= 0 Then
            comboVLAN.SelectedItem = vlan
        Else
            comboVLAN.SelectedIndex = -1
            comboVLAN.ForeColor = Color.Red
        End If

        Automatico = False

    End Sub

    ''' <summary>
    ''' Any user change to flags, tagging mode or membership marks the panel changed and notifies
    ''' the owner.
    ''' </summary>
    Private Sub ChangesDoneOnForm(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                    Handles checkEnabled.CheckedChanged, checkEnabled.CheckedChanged, _
                                                checkFilter.CheckedChanged, checkDiscardNonPVID.CheckedChanged, _
                                                checkMemberPortA.CheckedChanged, checkMemberPortB.CheckedChanged, checkMemberPortX.CheckedChanged, _
                                                checkMemberPortDSP.CheckedChanged, checkMemberPortMCU.CheckedChanged, _
                                                rbInsert.CheckedChanged, rbRemove.CheckedChanged, rbDoNothing.CheckedChanged
        If Automatico Then Exit Sub

        changesDone = True
        RaiseEvent ConfigurationChanged()

    End Sub


    Private Sub comboVLAN_SelectedIndexChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles comboVLAN.SelectedIndexChanged

        If Automatico Then Exit Sub

        changesDone = True
        RaiseEvent ConfigurationChanged()

    End Sub

    ''' <summary>
    ''' Checks typed text against the list: a listed number is selected in black, anything else
    ''' clears the selection and turns the text red.
    ''' </summary>
    Private Sub comboVLAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboVLAN.TextChanged

        ' Any runtime error jumps to the label, so Automatico is always reset.
        On Error GoTo fine

        If Automatico Then Exit Sub

        ' Stops the SelectedIndex changes below from re-entering the selection handler.
        Automatico = True

        Dim vlan As UInt16
        If Not UInt16.TryParse(comboVLAN.Text, vlan) Then
            comboVLAN.SelectedIndex = -1
            comboVLAN.ForeColor = Color.Red
        Else
            If comboVLAN.Items.IndexOf(vlan) < 0 Then
                comboVLAN.SelectedIndex = -1
                comboVLAN.ForeColor = Color.Red
            Else
                comboVLAN.SelectedIndex = comboVLAN.Items.IndexOf(vlan)
                comboVLAN.ForeColor = Color.Black
            End If
        End If

        ' Text that does not match a listed VLAN still counts as a change.
        changesDone = True
        RaiseEvent ConfigurationChanged()

fine:
        Automatico = False

    End Sub
End Class
