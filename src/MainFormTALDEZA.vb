' Keeps the state of a main window for a routing matrix of 16 input radio buttons, 10 output check
' boxes and 10 line shapes, along with a device object, timer periods and child-window references.
' The input, output and line lists are filled on load and share one index, as does conexiones:
' entry i of each belongs to output i. On load the form fixes each line's end point at its output,
' hides every line, marks every output as not yet drawn, sets Iniciado and then calls LoadConfig.
Imports MELDAREL.Device
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFormTALDEZA
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DisableL2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordL3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableL3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableL3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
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

    Const PERIODO_TIMER_NORMAL As Int16 = 500
    ''' <summary>
    ''' The reconnect period is six times the normal one (3000 against 500).
    ''' </summary>
    Const PERIODO_TIMER_RECONNECT As Int16 = 3000
    Private DEFAULT_WORKING_DIR As String = "work"
    Private CONFIG_FILENAME As String = "config.txt"
    ''' <summary>
    ''' WithEvents lets this form handle the device object's events through Handles clauses.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN
    Private entradas, salidas, lineas As ArrayList
    ''' <summary>
    ''' One entry per output; a signed byte, so -1 can stand for no drawn connection.
    ''' </summary>
    Private conexiones() As SByte
    Private Iniciado As Boolean = False
    Private Automatico As Boolean = True
    Private reconnect As Boolean = False
    Private reconnectStep As Byte = 0
    Private lastControlChangued As DateTime
    Private showDeviceInfoPending As Boolean = True
    Private EnableEMGCommands As Boolean = False
    Private colorOn As Color = Color.Chocolate
    Private colorOff As Color = Color.Black
    ''' <summary>
    ''' These are offsets added to a control's Location to get a line end point in ShapeContainer1's
    ''' coordinates.
    ''' </summary>
    Private margenInput, margenOutput As Point
    Private vumetersPanel As formVumeters = Nothing
    Private formAmpSup As formMeasurements = Nothing
    Private formEvents As formEvents = Nothing
    Private formZM As formZoneManager = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the matrix lists (index = zero-based input or output of the unit), then loads the
    ''' saved address.
    ''' </summary>
    Private Sub MainFormTALDEZA_Load(sender As Object, e As EventArgs) Handles Me.Load
        entradas = New ArrayList({rbInput1, rbInput2, rbInput3, rbInput4, rbInput5, rbInput6, rbInput7, rbInput8, rbInput9, rbInput10, rbInput11, rbInput12, rbInput13, rbInput14, rbInput15, rbInput16})
        salidas = New ArrayList({chkOutput1, chkOutput2, chkOutput3, chkOutput4, chkOutput5, chkOutput6, chkOutput7, chkOutput8, chkOutput9, chkOutput10})
        lineas = New ArrayList({LineShape1, LineShape2, LineShape3, LineShape4, LineShape5, LineShape6, LineShape7, LineShape8, LineShape9, LineShape10})
        ' Lines run from the right edge of an input to the left edge of their output, in the
        ' coordinates of the shape container.
        margenInput = New Point(rbInput1.Width - ShapeContainer1.Left, rbInput1.Height \ 2 - ShapeContainer1.Top)
        ' Example: ShapeContainer1 at (10, 20) with 17-pixel-high outputs gives (-10, 17\2 - 20) =
        ' (-10, -12).
        margenOutput = New Point(-ShapeContainer1.Left, chkOutput1.Height \ 2 - ShapeContainer1.Top)
        ' -1: nothing drawn yet, so the first refresh draws every routed output.
        ReDim conexiones(salidas.Count - 1)
        For uiSalida = 0 To salidas.Count - 1
            conexiones(uiSalida) = -1
            ' Casting to Object makes the property access late-bound, so it is resolved at run
            ' time.
            CType(lineas.Item(uiSalida), Object).Visible = False
            ' Continuing the example, an output at (300, 40) gets its line ending at (290, 28).
            CType(lineas.Item(uiSalida), Object).EndPoint = CType(CType(salidas.Item(uiSalida), Object).Location, Point) + CType(margenOutput, Size)
        Next
        ' Iniciado is already true when LoadConfig runs, and is set only after the lists, margins
        ' and conexiones exist.
        Iniciado = True
        LoadConfig()
    End Sub

End Class
