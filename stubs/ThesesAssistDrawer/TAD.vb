' Replacement for the ThesesAssistDrawer library: its enumerations.
Public Class TAD
    ''' <summary>Where automatic table switching moves the selection (the switch buttons' Tags).</summary>
    Public Enum AutoRngSwitchType
        SwitchRows = 1
        SwitchColumns = 2
        SwitchCell = 3
    End Enum

    ''' <summary>What the selected pictures take over from the first one.</summary>
    Public Enum MakeSameDimension
        HEIGHT
        WIDTH
        SIZE
        SCALE
    End Enum
End Class
