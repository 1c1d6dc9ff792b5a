Imports MELDAREL.Device

''' <summary>
''' The unit's CobraNet slots, read only: one myCobranetTable for each of the 8 input slots and the
''' 4 output slots, with the slot's bundle and the port on each of its 8 submaps.
''' </summary>
Public Class formCobranetInfo

    Private neo As NEO240EN
    Private parentLoc As Point
    Private inTables(7) As myCobranetTable
    Private outTables(3) As myCobranetTable

    Public Sub New(ByVal neo As NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        For i As Byte = 0 To 7
            inTables(i) = New myCobranetTable(panelSlots, Point.Empty, True, i + 1)
            inTables(i).Enabled = False
        Next
        For i As Byte = 0 To 3
            outTables(i) = New myCobranetTable(panelSlots, Point.Empty, False, i + 1)
            outTables(i).Enabled = False
        Next
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub TimerRefresco_Tick(sender As Object, e As EventArgs) Handles TimerRefresco.Tick
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Or Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.CONFIG) Then Exit Sub
        For i = 0 To 7
            ShowSlot(inTables(i), neo.NeoConfig.cm2.inSlot(i).bundle_addr, neo.NeoConfig.cm2.inSlot(i).submap)
        Next
        For i = 0 To 3
            ShowSlot(outTables(i), neo.NeoConfig.cm2.outSlot(i).bundle_addr, neo.NeoConfig.cm2.outSlot(i).submap)
        Next
    End Sub

    ''' <summary>Submap item 0 is "&lt;none&gt;" and item n is port n, as the slot holds them.</summary>
    Private Sub ShowSlot(table As myCobranetTable, bundle As UShort, submap() As Byte)
        table.bundle.Value = bundle
        For z = 0 To 7
            table.submap(z).SelectedIndex = submap(z)
        Next
    End Sub

End Class
