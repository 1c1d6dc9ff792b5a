' Declares the designer-managed half of the main window: its controls, the container that owns
' their disposable components, and the private state the form's logic works from. The constructor
' only calls InitializeComponent, so every WithEvents control field is Nothing until that call
' returns. Dispose releases the component container first and then the base form. The fields after
' the controls hold connection flags, timer periods, routing lists and references to child windows
' that start out unopened.
Imports MELDAREL
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the container throws, so
        ' the form's own resources are released either way.
        Try
            ' Managed components are released only on an explicit Dispose, when disposing is True;
            ' a finalizer call skips them. A Nothing container means no components were ever
            ' registered, so it is skipped as well.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach automatically when a control
    ''' is assigned to the field, and detach again if the field is reassigned.
    ''' </summary>
    Friend WithEvents rbInput15 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput14 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput13 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput12 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput11 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput10 As System.Windows.Forms.RadioButton
    Friend WithEvents btnConfigCobranet6 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet8 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet7 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet1 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet2 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet3 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet5 As System.Windows.Forms.Button
    Friend WithEvents btnConfigCobranet4 As System.Windows.Forms.Button
    Friend WithEvents rbInput9 As System.Windows.Forms.RadioButton
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents btnPrioConfig As System.Windows.Forms.Button
    Friend WithEvents btnOpenVumeters As System.Windows.Forms.Button
    Friend WithEvents textMensajes As System.Windows.Forms.TextBox
    Friend WithEvents btnFirmware As System.Windows.Forms.Button
    Friend WithEvents btnCobranetInfo As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGPIOConfig As System.Windows.Forms.Button
    Friend WithEvents chkBroadcastMode As System.Windows.Forms.CheckBox
    Friend WithEvents textLogs As System.Windows.Forms.TextBox
    Friend WithEvents tabInfoPanel As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabLogs As System.Windows.Forms.TabPage
    Friend WithEvents btnReadErrorLog As System.Windows.Forms.Button
    Friend WithEvents btnClearErrorLog As System.Windows.Forms.Button
    Friend WithEvents btnSaveErrorLog As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSystem As System.Windows.Forms.Button
    Friend WithEvents ScreenCalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAcsi As System.Windows.Forms.Button
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
    Friend WithEvents btnSupervision As System.Windows.Forms.Button
    Friend WithEvents btnEvents As System.Windows.Forms.Button
    Friend WithEvents btnAudioMsg As System.Windows.Forms.Button
    Friend WithEvents numTestValue1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTestValue2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPresets As System.Windows.Forms.Button
    Friend WithEvents btnAmpMeas As System.Windows.Forms.Button
    Friend WithEvents btnAdauTest As System.Windows.Forms.Button
    Friend WithEvents btnZoneManager As System.Windows.Forms.Button
    Friend WithEvents DevicePasswordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordL2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableL2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableL2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordL3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableL3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableL3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NEOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ETXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Timer periods for normal running and for reconnecting; the reconnect period is 3000 / 500 =
    ''' 6 times the normal one, so retries are spaced further apart. Short caps either value at
    ''' 32767.
    ''' </summary>
    Const PERIODO_TIMER_NORMAL As Short = 500
    Const PERIODO_TIMER_RECONNECT As Short = 3000
    ''' <summary>
    ''' A bare file name resolves against the process's current working directory, not the
    ''' executable's folder.
    ''' </summary>
    Const CONFIG_FILENAME As String = "config.txt"
    ''' <summary>
    ''' These ArrayLists are untyped, so every element comes back as Object and must be cast when
    ''' read.
    ''' </summary>
    Private entradas As ArrayList
    Private salidas As ArrayList
    Private lineas As ArrayList
    ''' <summary>
    ''' SByte holds values from -128 to 127, so negative values fit alongside small non-negative
    ''' ones; the array stays Nothing until it is given a size.
    ''' </summary>
    Private conexiones() As SByte
    Private Iniciado As Boolean = False
    Private Automatico As Boolean = True
    Private reconnect As Boolean = False
    Private reconnectStep As Byte = 0 ' reconnection steps to avoid bug
    Private lastControlChangued As DateTime  ' variable to improve GUI response and avoid sending the message to neo 2 times
    Private showDeviceInfoPending As Boolean = True ' variable to show the firmware on the first detection. Later avoid optimize the detection process refreshig shown info
    ''' <summary>
    ''' Chocolate and Black are used as a pair of on/off colours, so keep them easy to tell apart if
    ''' either one is changed.
    ''' </summary>
    Private colorOn As Color = Color.Chocolate
    Private colorOff As Color = Color.Black
    ''' <summary>
    ''' Point is a value type, so both margins start at (0,0) rather than Nothing.
    ''' </summary>
    Private margenInput As Point
    Private margenOutput As Point
    ''' <summary>
    ''' Each child-window reference starts as Nothing, so a Nothing check can tell whether that
    ''' window still has to be created.
    ''' </summary>
    Private vumetersPanel As formVumeters = Nothing
    Private formAmpSup As formMeasurements = Nothing
    Private formEvents As formEvents = Nothing
    Private formZM As formZoneManager = Nothing
    ''' <summary>
    ''' Because the field is typed as Object, calls made through it are late-bound, and a missing
    ''' member only shows up as an error at run time.
    ''' </summary>
    Private secForm As Object = Nothing ' reference to the active formulary
End Class
