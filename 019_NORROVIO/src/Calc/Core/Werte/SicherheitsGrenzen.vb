Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Specifies the warning limits of the results
''' </summary>
Public Structure SicherheitsGrenzen

    ' Default value for the warning limits of the sefety factor 
    Public Const Sd_Min As Double = 15
    ' Default value for the warning limits of the sefety factor 
    Public Const Sf_Min As Double = 15
    ' Default value for the warning limits of the sefety factor 
    Public Const Sp_Min As Double = 15
    ' Default value for the warning limits of the thermal factor 
    Public Const Thermik_Min As Double = 15

    ''' <summary>
    ''' Const limits are copied into calling code at compile time, so other assemblies must be
    ''' rebuilt to see a changed value.
    ''' </summary>
    Private _reserved As Byte

End Structure
End Namespace
