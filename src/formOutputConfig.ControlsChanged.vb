' Adds to the form class a private enumeration whose members take default values 0 to 17 in
' declaration order.
Partial Public Class formOutputConfig
    Inherits Form

    ''' <summary>
    ''' Inserting or reordering members renumbers later ones, e.g. EqBar1 is 1 and LinGainOut is 17.
    ''' </summary>
    Private Enum CONTROLS_CHANGED
        ChGain
        EqBar1
        EqBar2
        EqBar3
        EqBar4
        EqBar5
        EqBar6
        EqBar7
        EqEnable
        Loudness
        HardClip
        Limiter
        ToneGenerator
        Filter
        Mixer
        NoiseMute
        NoiseType
        LinGainOut
    End Enum

End Class
