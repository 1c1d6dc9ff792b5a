Namespace My

    ' The program's start: MainForm, or the main window named by the first argument
    ' ("MainForm2" or "MainFormTALDEZA").
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Dim first As String = If(Me.CommandLineArgs.Count > 0, Me.CommandLineArgs(0), "")
            Select Case first
                Case "MainForm2"
                    Me.MainForm = New Global.NEOAPP.MainForm2
                Case "MainFormTALDEZA"
                    Me.MainForm = New Global.NEOAPP.MainFormTALDEZA
                Case Else
                    Me.MainForm = New Global.NEOAPP.MainForm
            End Select
        End Sub
    End Class

End Namespace
