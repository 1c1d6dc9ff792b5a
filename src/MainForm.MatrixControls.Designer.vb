Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnInConf1 As System.Windows.Forms.Button
    Friend WithEvents btnInConf2 As System.Windows.Forms.Button
    Friend WithEvents btnInConf3 As System.Windows.Forms.Button
    Friend WithEvents btnInConf4 As System.Windows.Forms.Button
    Friend WithEvents btnInConf5 As System.Windows.Forms.Button
    Friend WithEvents textIP As System.Windows.Forms.TextBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents GroupConnect As System.Windows.Forms.GroupBox
    Friend WithEvents labelConnected As System.Windows.Forms.Label
    Friend WithEvents GroupMatrix As System.Windows.Forms.GroupBox
    Friend WithEvents TimerRefresco As System.Windows.Forms.Timer
    Friend WithEvents btnInConf6 As System.Windows.Forms.Button
    Friend WithEvents btnInConf8 As System.Windows.Forms.Button
    Friend WithEvents btnInConf7 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf6 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf8 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf7 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf1 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf2 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf3 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf5 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf4 As System.Windows.Forms.Button
    Friend WithEvents rbInput1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutput1 As System.Windows.Forms.CheckBox
    Friend WithEvents rbInput8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbInput2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutput8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput2 As System.Windows.Forms.CheckBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents chkOutput10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutput9 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOutConf10 As System.Windows.Forms.Button
    Friend WithEvents btnOutConf9 As System.Windows.Forms.Button
    Friend WithEvents rbInput16 As System.Windows.Forms.RadioButton

End Class
