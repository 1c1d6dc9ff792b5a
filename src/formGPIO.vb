' Part of a Windows Forms window that shows and drives the GPIO state of a NEO240EN device. The
' constructor takes the device connection and a screen point, and requires the designer controls
' to exist first. It then groups the numbered labels and numeric controls into ArrayLists so that
' a control can be reached by index, fixes the status words and colours, and turns on GPIO data
' sync on the device. Dispose frees the designer component container before the base form is
' disposed.
imports System.Net.Sockets
imports MELDAREL.Device
imports MELDAREL.Jig
imports System.Drawing.Color
imports MELDAREL.Settings

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formGPIO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws, so the
        ' form's own handle and resources are still released.
        Try
            ' Components are touched only when disposing is True, meaning Dispose was called from
            ' code rather than from the finalizer. The Nothing check covers a form whose designer
            ' created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The EOL labels come in A and B variants. The A set has eight numbered labels, while the B
    ''' set shown here has six.
    ''' </summary>
    Friend WithEvents LabelEOL1B As System.Windows.Forms.Label
    Friend WithEvents LabelEOL2B As System.Windows.Forms.Label
    Friend WithEvents LabelEOL7B As System.Windows.Forms.Label
    Friend WithEvents LabelEOL8B As System.Windows.Forms.Label
    Friend WithEvents LabelEOL5B As System.Windows.Forms.Label
    Friend WithEvents LabelEOL6B As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents LabelEOL1A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL2A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL3A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL4A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL5A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL6A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL7A As System.Windows.Forms.Label
    Friend WithEvents LabelEOL8A As System.Windows.Forms.Label
    Friend WithEvents btnAllGpioOutputs As System.Windows.Forms.Button
    Friend WithEvents btnAllGpioInputs As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents checkOvTestActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnAllOvOFF As System.Windows.Forms.Button
    Friend WithEvents btnAllOvON As System.Windows.Forms.Button
    Friend WithEvents ovTest8 As System.Windows.Forms.Label
    Friend WithEvents ovTest7 As System.Windows.Forms.Label
    Friend WithEvents ovTest6 As System.Windows.Forms.Label
    Friend WithEvents ovTest5 As System.Windows.Forms.Label
    Friend WithEvents ovTest4 As System.Windows.Forms.Label
    Friend WithEvents ovTest3 As System.Windows.Forms.Label
    Friend WithEvents ovTest2 As System.Windows.Forms.Label
    Friend WithEvents ovTest1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTestLedsOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbTestLedsON As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelStatusOutControls As System.Windows.Forms.Panel
    Friend WithEvents rbEMGOutOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbEMGOutOn As System.Windows.Forms.RadioButton
    Friend WithEvents rbFLTOutOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbFLTOutOn As System.Windows.Forms.RadioButton
    Friend WithEvents checkStatusOutTestActive As System.Windows.Forms.CheckBox
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents labelChgNO As System.Windows.Forms.Label
    Friend WithEvents labelChgNC As System.Windows.Forms.Label
    Friend WithEvents labelBattNO As System.Windows.Forms.Label
    Friend WithEvents labelBattNC As System.Windows.Forms.Label
    Friend WithEvents labelMainNO As System.Windows.Forms.Label
    Friend WithEvents labelMainNC As System.Windows.Forms.Label
    Friend WithEvents groupDIPSwitch As System.Windows.Forms.GroupBox
    Friend WithEvents tableDipSwitch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents labelSW2 As System.Windows.Forms.Label
    Friend WithEvents labelSW1 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents labelDIPNotAvailable As System.Windows.Forms.Label

    'Conexión TCP/IP con el NEO
    Dim neo As NEO240EN

    ''' <summary>
    ''' Keeps the point passed to the constructor. Nothing in this file reads it back.
    ''' </summary>
    Private parentLoc As Point

    ''' <summary>
    ''' InitializeComponent must run before the ArrayLists are built. The lists copy the control
    ''' references, and before it runs those fields are Nothing, so every entry would be Nothing.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        ' Me is needed because the parameter has the same name as the field. Without it, the
        ' assignment would write the parameter to itself and leave the field empty.
        Me.neo = neo
        parentLoc = loc
        ' Each list holds 16 entries in numeric order, so position 0 is the control numbered 1.
        ' For example, labelsDir(4) is labelDir5. The same position in the Dir, Val and Read lists
        ' refers to the same numbered GPIO row.
        labelsDir = New ArrayList({labelDir1, labelDir2, labelDir3, labelDir4, labelDir5, labelDir6, labelDir7, labelDir8, labelDir9, labelDir10, labelDir11, labelDir12, labelDir13, labelDir14, labelDir15, labelDir16})
        labelsVal = New ArrayList({labelVal1, labelVal2, labelVal3, labelVal4, labelVal5, labelVal6, labelVal7, labelVal8, labelVal9, labelVal10, labelVal11, labelVal12, labelVal13, labelVal14, labelVal15, labelVal16})
        labelsRead = New ArrayList({labelRead1, labelRead2, labelRead3, labelRead4, labelRead5, labelRead6, labelRead7, labelRead8, labelRead9, labelRead10, labelRead11, labelRead12, labelRead13, labelRead14, labelRead15, labelRead16})
        ' The override label list and the zone list below each hold 8 entries. Position i is the
        ' control numbered i+1, so labelsOverride(2) pairs with ovZones(2), which is numOv3Zone.
        labelsOverride = New ArrayList({labelOverride1, labelOverride2, labelOverride3, labelOverride4, labelOverride5, labelOverride6, labelOverride7, labelOverride8})
        ovZones = New ArrayList({numOv1Zone, numOv2Zone, numOv3Zone, numOv4Zone, numOv5Zone, numOv6Zone, numOv7Zone, numOv8Zone})
        ' Both CIE lists hold 10 entries. Zones 1 to 8 sit at positions 0 to 7, RST at position 8
        ' and EMG at position 9, in the same order in the status and value lists.
        labelsCieZxStatus = New ArrayList({cieStatus_Z1, cieStatus_Z2, cieStatus_Z3, cieStatus_Z4, cieStatus_Z5, cieStatus_Z6, cieStatus_Z7, cieStatus_Z8, cieStatus_RST, cieStatus_EMG})
        labelsCieZxValues = New ArrayList({cieValue_Z1, cieValue_Z2, cieValue_Z3, cieValue_Z4, cieValue_Z5, cieValue_Z6, cieValue_Z7, cieValue_Z8, cieValue_RST, cieValue_EMG})
        textoIn = "IN"
        textoOut = "OUT"
        textoHigh = "HIGH"
        textoLow = "LOW"
        ' Purple, GreenYellow, Red and Blue resolve without qualification because the file imports
        ' System.Drawing.Color.
        textoInColor = Purple
        textoOutColor = GreenYellow
        textoHighColor = Red
        textoLowColor = Blue
        ' Closing the window turns the GPIO sync off; opening it turns it back on.
        If Not neo Is Nothing Then neo.SetParameterSyncEnable(NEO240EN.NEO_DATA_VERSIONS.CLIENT_GPIO_DATA_VERSION, True)
        ' Set as the last step of the constructor, so it becomes True only after the lists, texts
        ' and sync call are done. As a Boolean field it is False until then.
        Iniciado = True
    End Sub

    Private Iniciado As Boolean
    ''' <summary>
    ''' No code here assigns it, so it keeps the Boolean default of False.
    ''' </summary>
    Private Automatico As Boolean

    ' Arrays con los objetos que muestran toda la información acerca del estado de los GPIOs
    Private labelsDir As ArrayList
    Private labelsVal As ArrayList
    Private labelsRead As ArrayList
    Private labelsOverride As ArrayList
    'Mensajes de status:
    Dim textoIn As String
    Dim textoOut As String
    Dim textoHigh As String
    Dim textoLow As String
    'Color de los mensajes de status
    Dim textoInColor As Color
    Dim textoOutColor As Color
    Dim textoHighColor As Color
    Dim textoLowColor As Color

    ''' <summary>
    ''' Not assigned in this file, so it starts at 0.
    ''' </summary>
    Private updatePanelCountDown As Integer

    Dim ovZones As ArrayList

    ' Arrays con los objetos que refrescan en pantalla el estado de los puntos de la panel
    ' y el estado de los overrides en el nuevo Z8
    Dim labelsCieZxStatus As ArrayList
    Dim labelsCieZxValues As ArrayList

    ' Arrays con los labels de los estados de EOL_A y EOL_B
    Private labelsEOL_A As ArrayList
    ''' <summary>
    ''' Declared alongside the A list, but the constructor does not build either EOL list, so both
    ''' stay Nothing after construction.
    ''' </summary>
    Private labelsEOL_B As ArrayList

    ' Valores en los que se iran poniendo los diferentes overrides
    Private override_test_values As Byte

End Class
