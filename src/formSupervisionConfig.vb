Imports MELDAREL.Device

' The amplifier supervision settings of the eight outputs: channel supervised, line impedance
' measurement and nominal impedance (NeoConfig.ampSupervisionConfig), sent to the unit as edited.
Public Class formSupervisionConfig

    Private WithEvents neo As NEO240EN
    Private parentLoc As Point

    Public Sub New(ByVal neo As NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        supEnable = New ArrayList From {checkEnable1, checkEnable2, checkEnable3, checkEnable4, checkEnable5, checkEnable6, checkEnable7, checkEnable8}
        supZmeas = New ArrayList From {checkZmeas1, checkZmeas2, checkZmeas3, checkZmeas4, checkZmeas5, checkZmeas6, checkZmeas7, checkZmeas8}
        supZNominal = New ArrayList From {numZNominal1, numZNominal2, numZNominal3, numZNominal4, numZNominal5, numZNominal6, numZNominal7, numZNominal8}
        updateScreen = True
        Iniciado = True
    End Sub
    Private Iniciado As Boolean
    Private Automatico As Boolean
    Private updateScreen As Boolean

    ' The controls of each output, in order 1 to 8.
    Private supEnable, supZmeas, supZNominal As ArrayList

    Private Sub formLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = Point.Add(parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub setSupervision(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkEnable1.CheckedChanged, checkZmeas1.CheckedChanged, numZNominal1.ValueChanged, checkEnable2.CheckedChanged, checkZmeas2.CheckedChanged, numZNominal2.ValueChanged, checkEnable3.CheckedChanged, checkZmeas3.CheckedChanged, numZNominal3.ValueChanged, checkEnable4.CheckedChanged, checkZmeas4.CheckedChanged, numZNominal4.ValueChanged, checkEnable5.CheckedChanged, checkZmeas5.CheckedChanged, numZNominal5.ValueChanged, checkEnable6.CheckedChanged, checkZmeas6.CheckedChanged, numZNominal6.ValueChanged, checkEnable7.CheckedChanged, checkZmeas7.CheckedChanged, numZNominal7.ValueChanged, checkEnable8.CheckedChanged, checkZmeas8.CheckedChanged, numZNominal8.ValueChanged
        ' Nothing is sent before Iniciado is set or while the timer loads the unit's values.
        If Not Iniciado Or Not Automatico Then Exit Sub
        If neo Is Nothing OrElse Not neo.Connected Then Exit Sub
        Dim i As Integer = Math.Max(supEnable.IndexOf(sender), Math.Max(supZmeas.IndexOf(sender), supZNominal.IndexOf(sender)))
        If i < 0 Then Exit Sub
        neo.foSetAmpSupervisionConfig(CByte(i + 1), supEnable(i).Checked, supZmeas(i).Checked, CSng(supZNominal(i).Value), False)
    End Sub

    Private Sub EventDataOnDate() Handles neo.data_On_Date
        updateScreen = True
    End Sub

    Private Sub TimerRefresco_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresco.Tick
        ' A value outside a control's range is skipped and that control keeps its old value.
        On Error Resume Next
        If Not Iniciado Or neo Is Nothing Then Exit Sub
        If Not updateScreen Or Not neo.OnDate(NEO240EN.NEO_DATA_VERSIONS.ADAU) Then Exit Sub
        ' Cleared while the unit's values are loaded, so the change handlers send nothing back.
        Automatico = False
        updateScreen = False
        With neo.NeoConfig.ampSupervisionConfig
            For i As Integer = 0 To 7
                supEnable(i).Checked = .chEnable(i)
                supZmeas(i).Checked = .lineZmeasEnable(i)
                supZNominal(i).Value = CDec(.zNominal(i))
            Next
        End With
        Automatico = True
    End Sub

End Class
