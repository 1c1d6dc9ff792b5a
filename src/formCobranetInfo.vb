Imports MELDAREL.Device

Public Class formCobranetInfo

    Private neo As NEO240EN
    Private parentLoc As Point

    Public Sub New(ByVal neo As NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
    End Sub

End Class
