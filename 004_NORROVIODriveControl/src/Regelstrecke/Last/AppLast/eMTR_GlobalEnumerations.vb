Imports NORROVIO.DriveControl.Regelstrecke.Last.Applikationen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.AppLast

    ''' <summary>
    ''' A structure, so assigning it or reading it from a list yields a copy. Changing that copy
    ''' leaves the stored point untouched.
    ''' </summary>
    Public Structure ZeitPunktDataStructure
        Dim segment As Integer 'segment number

        Dim t As Double ' segment time
        Dim s As Double ' segment distance ( incremental to previous)
        Dim n As Double ' segment RPM 
        Dim alpha As Double ' segment profile acelleration
        Dim r As Double ' segment profile jerk (if any otherwise it is set to Inf )

        ' segment real values must be stored as computed not from eMTR 
        Dim sL As Double ' segment load distance ( incremental to previous) with lead error combined
        Dim vL As Double 'Load linear speed
        Dim aL As Double ' Load linear acceleration derived from eMTR
        Dim rL As Double ' load linear jerk derived from eMTR

        Dim Sk As Double 'rK of the enitiere load at zeit point
        Dim Fa As Double
        Dim Fr As Double
        Dim Tp As Double 'load torque at zeit point
        ' Now we are Adding values that not originaly exist in eMTR
        Dim J As Double ' load inertia converted to motorValue
        Dim Radius As Double 'load equivelent radius 
        Dim Power As Double 'load equivelent mechanical average power


    End Structure

End Namespace

Namespace Regelstrecke.Last.Einstellungen

    ''' <summary>
    ''' e_None is zero, the default, so an unset value selects no quantity.
    ''' </summary>
    Public Enum eMTRReturnType
        e_None = 0
        e_masse = 1
        e_J = 2
        e_Radius = 3
    End Enum

End Namespace
