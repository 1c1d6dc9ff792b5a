' Shows the device's stored presets in a grid and lets the user create, replace, remove or load
' one. Each button handler checks that the form is set up and the device is connected, then sends
' the request to the device. The grid is never rebuilt inside a handler. Handlers, the device's
' data_On_Date event and disconnected ticks set updateScreen, and Timer1 rebuilds the grid on a
' tick once the device reports its current data up to date. A fixed "Default" row sits at the top:
' loading it sends id -1, and replace and remove refuse it.
Imports MELDAREL.Device

Public Class formPresets

#Region "Privates"
    ''' <summary>
    ''' WithEvents wires the data_On_Date handler below to whichever device object the constructor
    ''' assigns.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN
    ''' <summary>
    ''' The caller's location, used by formLoad to place this window offset from it.
    ''' </summary>
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        ' The grid is filled at the first tick, without waiting for a change event.
        updateScreen = True
        Iniciado = True
    End Sub
    ''' <summary>
    ''' Set only at the end of the constructor; until then every action handler exits at once.
    ''' </summary>
    Private Iniciado As Boolean
    Private Automatico As Boolean
    ''' <summary>
    ''' Polled and cleared by the timer; any code that wants the grid redrawn sets it instead of
    ''' drawing.
    ''' </summary>
    Private updateScreen As Boolean
    ''' <summary>
    ''' While true, the timer leaves the status label text in place past its clear time.
    ''' </summary>
    Private sendingFileInProcess As Boolean
    Private sendingFile As String
    Private sendingFileName As String
    Private sendingFileDesc As String
    Private transferOK As Boolean
    Private transferError As Boolean
    ''' <summary>
    ''' Deadline after which the timer blanks the status label; its default Date value is already
    ''' past, so any old text clears on the first tick.
    ''' </summary>
    Private clearTextTime As Date
#End Region

#Region "Events"
    Private Sub formLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' For example, a parent at (100, 50) puts this window at (120, 90).
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub
    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        MyBase.Close()
    End Sub
    Private Sub form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub btnCreateNew_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateNew.Click
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        ' -1 is passed where replace passes the selected row's id.
        neo.foSetSavePreset(txtName.Text, txtDesc.Text, -1)
        updateScreen = True
    End Sub
    Private Sub btnReplacePreset_Click(sender As System.Object, e As System.EventArgs) Handles btnReplacePreset.Click
        Dim id As SByte
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If datagridPresets.SelectedRows Is Nothing Then Exit Sub
        If datagridPresets.SelectedRows.Count <= 0 Then Exit Sub

        ' Only the Default row's first cell starts with "D"; other rows hold numeric ids, which
        ' CType turns into an SByte.
        If Not datagridPresets.SelectedRows(0).Cells(0).Value.ToString.Substring(0, 1) = "D" Then
            id = CType(datagridPresets.SelectedRows(0).Cells(0).Value.ToString, SByte)
            neo.foSetSavePreset(txtName.Text, txtDesc.Text, id)
        Else
            MuestraMensajeInfo("Error: cannot replace Preset Default")
        End If
    End Sub
    Private Sub btnClearFile_Click(sender As System.Object, e As System.EventArgs) Handles btnClearPreset.Click
        Dim id As SByte
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If datagridPresets.SelectedRows Is Nothing Then Exit Sub
        If datagridPresets.SelectedRows.Count <= 0 Then Exit Sub

        If Not datagridPresets.SelectedRows(0).Cells(0).Value.ToString.Substring(0, 1) = "D" Then
            id = CType(datagridPresets.SelectedRows(0).Cells(0).Value.ToString, SByte)
            ' No refresh flag is set here, so the grid changes when the device raises
            ' data_On_Date.
            neo.foSetPresetRemove(id)
        Else
            MuestraMensajeInfo("Error: cannot remove Preset Default")
        End If
    End Sub
    Private Sub LoadSelectedPreset()
        Dim id As SByte
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub
        If datagridPresets.SelectedRows Is Nothing Then Exit Sub
        If datagridPresets.SelectedRows.Count <= 0 Then Exit Sub

        If Not datagridPresets.SelectedRows(0).Cells(0).Value.ToString.Substring(0, 1) = "D" Then
            id = CType(datagridPresets.SelectedRows(0).Cells(0).Value.ToString, SByte)
        Else
            ' The Default row loads with id -1, the same value the create handler sends.
            id = -1
        End If

        neo.foSetLoadPreset(id)
    End Sub
    Private Sub datagridPresets_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles datagridPresets.MouseDoubleClick
        LoadSelectedPreset()
    End Sub
    Private Sub btnLoadSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadSelected.Click
        LoadSelectedPreset()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An error anywhere in the tick, including the grid rebuild, skips to the next statement.
        On Error Resume Next
        If neo Is Nothing Then
            ToolStripStatusLabel1.Text = "Not connected"
            updateScreen = True
            Exit Sub
        End If
        If Not neo.Connected Then
            ToolStripStatusLabel1.Text = "Not connected"
            updateScreen = True
            Exit Sub
        End If
        ' The flag stays set while data is stale, so the grid is rebuilt on the first tick after
        ' the device's data is current.
        If Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.feo_current) Then
            ToolStripStatusLabel1.Text = "Retrieving data"
            updateScreen = True
            Exit Sub
        End If
        Dim timeNow As Date = Date.Now
        ' CompareTo returns a positive value only once the current time is past the deadline.
        If timeNow.CompareTo(clearTextTime) > 0 Then
            If Not sendingFileInProcess Then
                ToolStripStatusLabel1.Text = ""
            End If
        End If


        If updateScreen Then
            UpdateInstalledPresets()
            updateScreen = False
        End If
    End Sub
    ''' <summary>
    ''' Only raises the flag; the grid itself is rebuilt on the timer tick.
    ''' </summary>
    Private Sub EventDataOnDate() Handles neo.data_On_Date
        updateScreen = True
    End Sub
#End Region

#Region "Funciones"
    Private Sub MuestraMensajeInfo(ByVal msg As String)
        If msg Is Nothing Then Exit Sub
        ToolStripStatusLabel1.Text = msg
        ' Status messages stay for five seconds, then the timer clears them.
        clearTextTime = Date.Now.AddSeconds(5)
    End Sub
#End Region

#Region "Screen"
    Private Sub UpdateInstalledPresets()
        ' The selected row's id is kept as text so the same preset can be reselected after the
        ' grid is cleared.
        Dim guardaSelected As String = ""
        If neo Is Nothing Then Exit Sub
        If Not datagridPresets.Rows Is Nothing Then
            If datagridPresets.SelectedRows.Count > 0 Then
                guardaSelected = datagridPresets.SelectedRows(0).Cells(0).Value
            End If
        End If
        datagridPresets.Rows.Clear()
        Dim row0 As Object() = New Object() {"Default", "Preset Default", "", ""}
        datagridPresets.Rows.Add(row0)

        If Not neo.NeoConfig.presets Is Nothing Then
            If neo.NeoConfig.presets.Length > 0 Then
                Dim prest As NEO240EN.sT_PRESET
                For Each prest In neo.NeoConfig.presets
                    ' Each preset fills four columns: id, name, description and the date as text.
                    Dim row1 As Object() = New Object() {prest.id, prest.name, prest.desc, prest.dt.ToString()}
                    datagridPresets.Rows.Add(row1)
                Next
            End If
        End If
        If guardaSelected <> "" Then
            Dim i As Byte
            For i = 0 To datagridPresets.RowCount - 1
                ' Comparing the cell Object with the saved string matches a numeric id with its
                ' text form, such as 3 and "3".
                If datagridPresets.Rows(i).Cells(0).Value = guardaSelected Then
                    datagridPresets.Rows(i).Selected = True
                    Exit For
                End If
            Next
        End If

        ' Every rebuild shows "Data Updated" and restarts the five-second clear deadline.
        MuestraMensajeInfo("Data Updated")

    End Sub
#End Region

End Class
