' Windows Forms editor window whose designer half declares the controls for an events tab, an
' actions tab and conditions and actions grids, laid out with split containers, list boxes and
' operand panels. The hand-written declarations region holds the form's working state: change
' flags, a panel refresh flag, the caller's screen location and a working folder path. The
' constructor shown builds the controls first, then stores the device and location, derives the
' folder path and finally marks the form as started.
Imports MELDAREL.Device

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formEvents
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that handlers written with Handles clauses attach when
    ''' InitializeComponent assigns each control; until that call runs, every one of these fields is
    ''' Nothing.
    ''' </summary>
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents datagridConditions As System.Windows.Forms.DataGridView
    Friend WithEvents btnClearSelCond As System.Windows.Forms.Button
    Friend WithEvents btnClearAllCond As System.Windows.Forms.Button
    Friend WithEvents TabPageAct As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainerActionsTab As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainerActionsTop As System.Windows.Forms.SplitContainer
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lbAAvailable As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainerActionsTopLeft As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Panels prefixed Op1 and Op2 are named for the kind of value an action operand takes, such as
    ''' command text, boolean, source, volume, destination or none; their layout and visibility are
    ''' set elsewhere.
    ''' </summary>
    Friend WithEvents PanelOp1Command As System.Windows.Forms.Panel
    Friend WithEvents PanelUDP_Params As System.Windows.Forms.Panel
    Friend WithEvents numPortUDP As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents rbCommandHex As System.Windows.Forms.RadioButton
    Friend WithEvents rbCommandAscii As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PanelOp1Boolean As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents checkActionBoolean As System.Windows.Forms.CheckBox
    Friend WithEvents PanelOp1Source As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lbOp1Source As System.Windows.Forms.ListBox
    Friend WithEvents PanelOp1Volume As System.Windows.Forms.Panel
    Friend WithEvents numActionVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PanelOp1OtherActions As System.Windows.Forms.Panel
    Friend WithEvents lbOtherActions As System.Windows.Forms.ListBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PanelOp2Command As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents PanelOp2Dest As System.Windows.Forms.Panel
    Friend WithEvents btnCleanOp2 As System.Windows.Forms.Button
    Friend WithEvents lbOp2Index As System.Windows.Forms.ListBox
    Friend WithEvents rbOp2Zone As System.Windows.Forms.RadioButton
    Friend WithEvents rbOp2Source As System.Windows.Forms.RadioButton
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PanelOp2None As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents datagridActions As System.Windows.Forms.DataGridView
    Friend WithEvents btnClearSelAction As System.Windows.Forms.Button
    Friend WithEvents btnClearAllActions As System.Windows.Forms.Button
    Friend WithEvents TabPageEvents As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainerEventsTab As System.Windows.Forms.SplitContainer
    Friend WithEvents numEventTimeoutSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents labelAvailableActions As System.Windows.Forms.Label
    Friend WithEvents numEventTimeoutMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbInConditions As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbAAvailable As System.Windows.Forms.ComboBox
    Friend WithEvents numEventPrio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents datagridEvents As System.Windows.Forms.DataGridView
    Friend WithEvents btnClearSelEvents As System.Windows.Forms.Button
    Friend WithEvents btnClearAllEvents As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Grid column objects created by InitializeComponent; their generic names do not show which
    ''' grid or field they belong to, so check the designer setup before renaming or reordering
    ''' them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Declarations"

    'THE NEO DEVICE!

    Private Iniciado As Boolean
    Private tChanged As Boolean 'Flag for checking if triggers have changed
    Private cChanged As Boolean 'Flag for checking if conditions have changed
    Private aChanged As Boolean 'Flag for checking if action have changed (for the actions tab)
    Private eChanged As Boolean 'Flag for checking if events have changed
    ''' <summary>
    ''' Set to True in the constructor, so a panel update is already pending as soon as the form
    ''' exists.
    ''' </summary>
    Private needToUpdatePanel As Boolean
    ''' <summary>
    ''' Screen position handed in by the caller; the constructor only stores it and does not move
    ''' the form.
    ''' </summary>
    Private parentLoc As Point

    ''' <summary>
    ''' InitializeComponent must run first because it creates every WithEvents control. Iniciado is
    ''' set last, so it is True only after all the other fields are filled in. The device reference
    ''' is stored as given, with no check for Nothing.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' Built from the executable's folder rather than the current directory, so a startup path
        ' of C:\App gives C:\App\events. The folder is only named here and is not created.
        events_working_path = IO.Path.Combine(Application.StartupPath, EVENT_MANAGER_SUBDIRECTORY)
        needToUpdatePanel = True
        Iniciado = True
    End Sub

    ''' <summary>
    ''' Folder name joined to the startup path in the constructor; changing it moves the folder
    ''' where events are saved and read.
    ''' </summary>
    Private Const EVENT_MANAGER_SUBDIRECTORY As String = "events"
    Private events_working_path As String                           'To recordar where to save/read the events created during workin

#End Region

End Class
