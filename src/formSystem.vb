' A Windows Forms dialog that declares designer controls for screen saver limits, VLAN numbers, a
' data versions grid and several feature check boxes. The constructor builds the controls first.
' It then keeps the device object and a location passed by the caller, and sets two state flags.
' Disposal releases the designer container before the base form.
Imports MELDAREL.Device
Imports MELDAREL.Image
Imports System.Threading
Imports System.IO.Ports
Imports System.Timers
Imports MELDAREL.Global
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formSystem
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the components throws.
        Try
            ' Components are freed only on an explicit Dispose call, not from the finalizer path,
            ' and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numScreenSaverLO As System.Windows.Forms.NumericUpDown
    Friend WithEvents numScreenSaverHI As System.Windows.Forms.NumericUpDown
    Friend WithEvents checkScreenSaverEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dgDataVersions As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents numVlanAudio As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVlanData As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelVLANError As System.Windows.Forms.Label
    Friend WithEvents btnVLANDefault As System.Windows.Forms.Button
    Friend WithEvents checkUnderSimeCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents labelInstallationVer As System.Windows.Forms.Label
    Friend WithEvents labelRecordPlaying As System.Windows.Forms.Label
    Friend WithEvents checkEnableXAudio As System.Windows.Forms.CheckBox
    Friend WithEvents checkKeepEthConfig As System.Windows.Forms.CheckBox
    Friend WithEvents PanelMasterSpecialFeat2 As System.Windows.Forms.Panel
    Friend WithEvents PanelMasterSpecialFeat1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numConductorPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents checkEnableXData As System.Windows.Forms.CheckBox
    Friend WithEvents checkEnableUserLog As System.Windows.Forms.CheckBox

    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        ' InitializeComponent runs before these assignments, so every control exists by the time
        ' the device and flags are stored.
        Me.neo = neo
        parentLoc = loc
        need2Update = True
        Iniciado = True
    End Sub
    Private Iniciado As Boolean
    ''' <summary>
    ''' Automatico and dgDataVersions_Init_Done get no value in the constructor, so they start
    ''' False, unlike Iniciado and need2Update, which it sets True.
    ''' </summary>
    Private Automatico As Boolean
    Private need2Update As Boolean
    Private dgDataVersions_Init_Done As Boolean
    Private tooltip As ToolTip
End Class
