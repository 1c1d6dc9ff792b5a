' Partial zone manager form that tears down its designer components, declares its grid columns and
' buttons, and holds per-form state bound to a NEO240EN device. The constructor builds the
' controls, stores the device and parent location, gathers eight broadcast-source checkboxes into
' one list, sets two flags, then runs the normal-sources radio handler once.
Imports MELDAREL.Device
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formZoneManager
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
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

    Friend WithEvents btnExportExtraInfo As Button
    Friend WithEvents btnImportExtraInfo As Button
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents colOutputZoneId As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents colOutputGain As DataGridViewTextBoxColumn
    Friend WithEvents colOutputZoneGain As DataGridViewTextBoxColumn
    Friend WithEvents colOutputTotalGain As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn12 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn13 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn14 As DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As DataGridViewCheckBoxColumn
    Friend WithEvents Column5 As DataGridViewCheckBoxColumn
    Friend WithEvents Column15 As DataGridViewCheckBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewCheckBoxColumn
    Friend WithEvents colOutputName As DataGridViewTextBoxColumn
    Friend WithEvents colOutputDesc As DataGridViewTextBoxColumn

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form receive events raised by the device.
    ''' </summary>
    Private WithEvents neo As NEO240EN
    Dim parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' This must follow InitializeComponent, because before it runs the eight checkboxes are
        ' Nothing and the list would hold only Nothing entries.
        checkBroadcastSrcList = New ArrayList From {checkBroadcastSrc1, checkBroadcastSrc2, checkBroadcastSrc3, checkBroadcastSrc4, checkBroadcastSrc5, checkBroadcastSrc6, checkBroadcastSrc7, checkBroadcastSrc8}
        need2UpdatePanel = True
        Iniciado = True
        ' The handler is called directly with Nothing for sender and e, so it must not rely on
        ' either argument; it runs after both flags are set.
        rbNormalSources_CheckedChanged(Nothing, Nothing)
    End Sub
    Dim Iniciado As Boolean
    Dim Automatico As Boolean
    Dim need2UpdatePanel As Boolean
    Dim lastMessage As DateTime

    Private checkBroadcastSrcList As ArrayList
    Private currentOutputsAssignation() As Boolean
    Private updatingTabs As Boolean

    Private zonesToAdd As UInt16
    Private zonesToAddTimeout As UInt16

End Class
