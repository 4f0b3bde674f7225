Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities

Namespace Extensions
    Public Module TechnischerWertExtensions


        <Extension()>
        Public Function ToKalkWert(technischerWert As TechnischerWert) As TechnischerWert

            ' The target unit is taken from the value's own MassID, so the quantity stays the same
            ' and only its unit changes.
            Dim kalkEinheit As Einheit = Einheitensystem.Instance.GetKalkEinheit(technischerWert.MassID)
            Return Einheitensystem.Instance.Umrechnen(technischerWert, kalkEinheit, technischerWert.MassID)
        End Function

    End Module
End Namespace
