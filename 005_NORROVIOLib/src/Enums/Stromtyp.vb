' Declares Stromtyp, an enumeration with two members, AC and DC.
Namespace Enums
    Public Enum Stromtyp
        ''' <summary>
        ''' Implicit value 0, so an unassigned Stromtyp variable reads as AC.
        ''' </summary>
        AC
        DC
    End Enum
End Namespace
