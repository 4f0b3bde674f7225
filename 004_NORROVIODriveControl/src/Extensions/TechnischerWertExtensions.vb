' Converts a technical value into the calculation unit registered for its measure. It uses the
' shared Einheitensystem singleton both to look up the unit and to convert the value.
Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities

Namespace Extensions
    Public Module TechnischerWertExtensions


        <Extension()>
        Public Function ToKalkWert(technischerWert As TechnischerWert) As TechnischerWert

            Dim kalkEinheit As Einheit = Einheiten.Einheitensystem.Instance.GetKalkEinheit(technischerWert.MassID)
            ' The measure ID passes through unchanged; only the unit differs in the result.
            Return Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, kalkEinheit, technischerWert.MassID)
        End Function

    End Module
End Namespace
