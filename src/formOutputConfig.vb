' Holds the controls and setup state of a form that edits one channel of a NEO240EN unit, with
' groups for loudness, limiter, tone generator, filter, mixer, noise, mute and linear output gain.
' The constructor stores the unit, the channel number and a point from the caller. It then groups
' the seven equalizer bands' controls into a nested list with five controls per band in a fixed
' order. The pending-action list and the flags set here are state shared with the form's other
' members.
Imports NEO
Imports MELDAREL.Device
Imports MELDAREL.Device.Tools
Imports System.Threading

'Define namespace
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formOutputConfig
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose(True); when disposing is
            ' False they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents numHiBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHiFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents numLoBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLoFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents panelLoudness As System.Windows.Forms.Panel
    Friend WithEvents groupLimiter As System.Windows.Forms.GroupBox
    Friend WithEvents checkLimiterEnable As System.Windows.Forms.CheckBox
    Friend WithEvents panelLimiter As System.Windows.Forms.Panel
    Friend WithEvents numThreshold_limiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecay_limiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRMSTC_limiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents groupToneGen As System.Windows.Forms.GroupBox
    Friend WithEvents rbToneOFF As System.Windows.Forms.RadioButton
    Friend WithEvents numToneFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbToneOn As System.Windows.Forms.RadioButton
    Friend WithEvents groupFilter As System.Windows.Forms.GroupBox
    Friend WithEvents comboFilterType As System.Windows.Forms.ComboBox
    Friend WithEvents numFilterFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFilterGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFilterQSlope As System.Windows.Forms.NumericUpDown
    Friend WithEvents checkFilterEnable As System.Windows.Forms.CheckBox
    Friend WithEvents panelFilter As System.Windows.Forms.Panel
    Friend WithEvents groupMixer As System.Windows.Forms.GroupBox
    Friend WithEvents scrollLineLevel As System.Windows.Forms.TrackBar
    Friend WithEvents scrollToneLevel As System.Windows.Forms.TrackBar
    Friend WithEvents labelToneLevel As System.Windows.Forms.Label
    Friend WithEvents labelLineLevel As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer, so its Tick is raised on the UI thread and can touch the controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerRefresco As System.Windows.Forms.Timer
    Friend WithEvents labelNoiseLevel As System.Windows.Forms.Label
    Friend WithEvents scrollNoiseLevel As System.Windows.Forms.TrackBar
    Friend WithEvents checkNoiseMute As System.Windows.Forms.CheckBox
    Friend WithEvents groupNoise As System.Windows.Forms.GroupBox
    Friend WithEvents ComboNoiseType As System.Windows.Forms.ComboBox
    Friend WithEvents labelMute As System.Windows.Forms.Label
    Friend WithEvents btnMuteOFF As System.Windows.Forms.Button
    Friend WithEvents btnMuteON As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents groupLinGainOut As System.Windows.Forms.GroupBox
    Friend WithEvents numLinearGainOut As System.Windows.Forms.NumericUpDown

    '***********************************************************************************
    #Region "Variables"

    ''' <summary>
    ''' Keeps the Point passed to the constructor for the form's other members.
    ''' </summary>
    Private parentLoc As Point

    ''' <summary>
    ''' InitializeComponent runs first, so the equalizer lists below hold the control instances
    ''' present after it returns.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal channel As Byte, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        Me.channel = channel
        parentLoc = loc
        ' Layout is ControlesEQ(band) then (slot), with bands 0 to 6 and slots 0 filterType, 1
        ' gain, 2 freq, 3 boost and 4 QSlope, so ControlesEQ(2)(1) is eqBar3_gain. Because these
        ' are ArrayLists, elements come back as Object and must be cast before use.
        ControlesEQ = New ArrayList
        ControlesEQ.Add(New ArrayList From {eqBar1_filterType, eqBar1_gain, eqBar1_freq, eqBar1_boost, eqBar1_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar2_filterType, eqBar2_gain, eqBar2_freq, eqBar2_boost, eqBar2_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar3_filterType, eqBar3_gain, eqBar3_freq, eqBar3_boost, eqBar3_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar4_filterType, eqBar4_gain, eqBar4_freq, eqBar4_boost, eqBar4_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar5_filterType, eqBar5_gain, eqBar5_freq, eqBar5_boost, eqBar5_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar6_filterType, eqBar6_gain, eqBar6_freq, eqBar6_boost, eqBar6_QSlope})
        ControlesEQ.Add(New ArrayList From {eqBar7_filterType, eqBar7_gain, eqBar7_freq, eqBar7_boost, eqBar7_QSlope})
        ' Created empty here so other members can add to it without a Nothing check.
        listPendingActions = New List(Of CONTROLS_CHANGED)
        ' The unit's values are shown at the first tick, without waiting for a change event.
        updateScreen = True
        ' Set last, so it becomes True only once the lists and flags above exist.
        Iniciado = True
    End Sub
    Private Iniciado As Boolean
    Private RefrescandoPantalla As Boolean
    Private channel As Byte
    Private ControlesEQ As ArrayList
    ''' <summary>
    ''' The constructor does not set this, so it stays at DateTime.MinValue until another member
    ''' assigns it.
    ''' </summary>
    Private lastControlChangued As DateTime
    Private updateScreen As Boolean
    ''' <summary>
    ''' Being a Const, this value is fixed when the code is built, and changing it needs a rebuild.
    ''' </summary>
    Private Const myWaitDataOnDate As Boolean = False 'True: Hilo malo que se queda bloqueado
    Private listPendingActions As List(Of CONTROLS_CHANGED)

    ''' <summary>
    ''' Pairs a control with a Decimal, the same type as NumericUpDown.Value, so a numeric control's
    ''' value fits without conversion.
    ''' </summary>
    Private Structure CONTROL_CHANGED_VALUE
        Dim myControl As System.Windows.Forms.Control
        Dim value As Decimal
    End Structure
#End Region
    '***********************************************************************************

End Class
