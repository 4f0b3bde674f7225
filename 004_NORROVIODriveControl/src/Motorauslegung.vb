Imports NORROVIO.DriveControl.Einheiten
Imports PELNOVAN.Tools.Extensions

''' <summary>
''' In both enums zero, the default of an unset field, names no member.
''' </summary>
Public Enum Motortyp As Short
    'Diese Werte müssen die selben sein, wie in der Tabelle ZwischenWerte (vorher: MotorAuslegung).
    Servomotor = 1
    Schrittmotor = 2
    Asynchron = 3
End Enum

Public Enum Motorauslegung As Short
    'Diese Werte müssen die selben sein, wie in der Tabelle ZwischenWerte (vorher: MotorAuslegung).
    Nenndatenauslegung = 1
    Kennlinienauslegung = 2
    Umrichter = 3
End Enum
