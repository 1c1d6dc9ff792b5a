' Declares the main window's state as one part of a partial Form class: its controls, two timer
' periods, the working-directory and config file names, status flags and handles to secondary
' forms. The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before the base form cleans up. Every field starts at a fixed default, so
' code that reads the device or child-form references must allow for Nothing until they are
' assigned.
Imports System
Imports NEO.DeviceInfo
Imports MELDAREL.IO
Imports MELDAREL.Control
Imports MELDAREL.Networking
Imports MELDAREL.Logs
Imports MELDAREL.FileAccess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that owns the designer-created components; Dispose frees it only on an explicit
    ''' dispose, not during finalization.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents NEOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ETXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelStatusEMG As System.Windows.Forms.Label
    Friend WithEvents LabelStatusFLT As System.Windows.Forms.Label
    Friend WithEvents LabelStatusDIS As System.Windows.Forms.Label
    Friend WithEvents tabPageErrors As System.Windows.Forms.TabPage
    Friend WithEvents listBoxErrors As System.Windows.Forms.ListBox
    Friend WithEvents EnableEMGDebugConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSerialPorts As System.Windows.Forms.Button
    Friend WithEvents MELDARELDiscoverToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFlexnet As System.Windows.Forms.Button
    Friend WithEvents LabelExtensionInfo As System.Windows.Forms.Label
    Friend WithEvents LabelExtensionUnlink As System.Windows.Forms.Label
    Friend WithEvents LabelExtensionConnection As System.Windows.Forms.Label
    Friend WithEvents btnSimeTest As System.Windows.Forms.Button
    Friend WithEvents panelHiddenFeatures As System.Windows.Forms.Panel
    Friend WithEvents TimerEventos As System.Windows.Forms.Timer
    Friend WithEvents numTestRxBundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupAudioTestMode As System.Windows.Forms.GroupBox
    Friend WithEvents rbAudioTestModeOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbAudioTestModeON As System.Windows.Forms.RadioButton
    Friend WithEvents TimerAudioTestMode As System.Windows.Forms.Timer
    Friend WithEvents numTestTxBundle As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelTxBundle As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonDebug2 As System.Windows.Forms.Button
    Friend WithEvents ButtonDebug3 As System.Windows.Forms.Button
    Friend WithEvents btnETXComm As System.Windows.Forms.Button
    Friend WithEvents btnTrace As System.Windows.Forms.Button

    ''' <summary>
    ''' Both periods are held as Short; the reconnect value of 3000 is six times the normal 500, so
    ''' switching a timer to it makes its ticks six times rarer.
    ''' </summary>
    Private Const PERIODO_TIMER_NORMAL As Short = 500
    Private Const PERIODO_TIMER_RECONNECT As Short = 3000

    ''' <summary>
    ''' These are plain fields rather than constants, so they can be changed at run time; the config
    ''' file name has no directory part of its own.
    ''' </summary>
    Private DEFAULT_WORKING_DIR As String = "work"
    Private CONFIG_FILENAME As String = "config.txt"

#Region "Propiedades y variables"

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form receive the device's events; the field starts
    ''' as Nothing, so no device events arrive until an instance is assigned.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN = Nothing
    Private app_build_num As String = String.Empty

    ''' <summary>
    ''' These lists and the conexiones array are not created here; each stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private entradas As ArrayList
    Private entradas_conf As ArrayList
    Private salidas As ArrayList
    Private lineas As ArrayList
    Private conexiones() As SByte

    ' Variable para saber si se ha iniciado ya el programa
    ' false = se acaba de iniciar.
    ' true = ya se ha iniciado
    Private Iniciado As Boolean = False
    ' Variable para saber si hay que configurar automaticamente el neo
    ' true = automático
    Private Automatico As Boolean = True
    ' Variable que determina si se ha programado el enlazado de canales (bind)
    ' true = enlazado programado
    Private Bound As Boolean = False
    ' Variable que determina si se está en proceso de reconexión
    Private reconnect As Boolean = False
    ' Pasos de reconexión
    Private reconnectStep As Byte = 0
    ' Timestamp del ultimo cambio registrado
    Private lastControlChangued As Date
    'Comprobación de información
    Private showDeviceInfoPending As Boolean = True
    ''' <summary>
    ''' Both flags start False, and LastBindReq below holds the default Date value until a bind time
    ''' is stored.
    ''' </summary>
    Private EnableEMGCommands As Boolean = False
    Private ArpCleanDone As Boolean = False
    ' Checkear si ya se ha enviado un comando de bind
    Private LastBindReq As DateTime

    ''' <summary>
    ''' Both mode flags start True.
    ''' </summary>
    Private form_Master_Mode As Boolean = True
    Private form_Mode_8_Ch As Boolean = True

    Private entradas_positions() As Point = Nothing
    Private entradas_conf_positions() As Point = Nothing
    Private sending_firmware_file As Boolean = False
    Private colorOn As Color = Color.Chocolate
    Private colorOff As Color = Color.Black

    Private margenInput As Point
    Private margenOutput As Point

    ''' <summary>
    ''' A class-level Dim is Private; each secondary-form reference stays Nothing until a form is
    ''' created, so callers must check it before use.
    ''' </summary>
    Dim vumetersPanel As formVumeters = Nothing
    Dim formAmpSup As formMeasurements = Nothing
    Dim formEvents As formEvents = Nothing
    Dim formZM As formZoneManager = Nothing
    Dim formFlexMaster As formFlexnetMaster = Nothing
    Dim formTrace As formNeoTrace = Nothing
    Dim formSime As formSimeEmulation = Nothing

    ''' <summary>
    ''' Starts at NEO_EVENTS.NONE rather than any real event value.
    ''' </summary>
    Dim last_event As NEO_EVENTS = NEO_EVENTS.NONE
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before any handler or other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects may
            ' already be gone, so the container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
