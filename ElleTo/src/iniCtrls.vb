''' <summary>
''' Three module-wide pre-market grid controls, each created with the module and shared by other
''' code.
''' </summary>
Module iniCtrls
    Public Ctrl_PMktTopActive_CA As New Ctrl_Grid_PreMkt
    Public Ctrl_PMktTopGain_CA As New Ctrl_Grid_PreMkt
    Public Ctrl_PMktTopLoss_CA As New Ctrl_Grid_PreMkt
End Module
