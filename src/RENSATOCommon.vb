''' <summary>
''' Wrench mode numbers and model codes shared by the build classes.
''' </summary>
Public Module RENSATOCommon

    ''' <summary>
    ''' The mode that ConfWrenchMode gives: 0 torque, 1 angle, 2 re-tightening, 3 screw check; pattern setting follows them.
    ''' </summary>
    Public Enum WrenchModeNo As Integer
        WrenchModeNmSeihan = 0
        WrenchModeNmAngle = 1
        WrenchModeNmPokayoke = 2
        WrenchModeNmNejikensa = 3
        WrenchModePatternSetting = 4
    End Enum

    ''' <summary>
    ''' The first digit of txtModel.
    ''' </summary>
    Public Enum WrenchModeCd As Integer
        Angle = 4
    End Enum

End Module
