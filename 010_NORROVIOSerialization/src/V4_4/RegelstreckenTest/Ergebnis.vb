' Serializable result value that extends TechnischerWert with a group and a name, converting to
' and from DriveControl KalkulationsErgebnis.
Namespace V4_4.RegelstreckenTest


Public Class Ergebnis
    Inherits Regelstrecke.TechnischerWert

    Public Property Gruppe As String
    Public Property Name As String

    Public Sub New()

    End Sub


    Public Overloads Shared Function FromDriveControl(source As DriveControl.Entities.KalkulationsErgebnis) As Ergebnis
        Dim result As New Ergebnis
        result.FillFromDriveControl(source)
        ' The group is stored as its enum member name so that ToDriveControl can parse it back.
        result.Gruppe = source.Key.Gruppe.ToString()
        result.Name = source.Key.Name
        Return result
    End Function


    Public Function ToDriveControl() As DriveControl.Entities.KalkulationsErgebnis

        ' Enum.Parse throws if Gruppe is Nothing or names no member of
        ' KalkulationsErgebnisItemGruppe.
        Dim _Gruppe As DriveControl.Entities.KalkulationsErgebnisItemGruppe = [Enum].Parse(GetType(DriveControl.Entities.KalkulationsErgebnisItemGruppe), Gruppe)
        Dim _Maß As DriveControl.Einheiten.Maß = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(_Gruppe, Name)

        ' Only Wert, the looked-up Maß, the group and the name carry data; the other arguments get
        ' fixed values.
        Return New DriveControl.Entities.KalkulationsErgebnis(Wert, 0, Nothing, Nothing, Nothing, _Maß, _Gruppe, Name, 0, "")

    End Function

    Public Overrides Function GetPreviousEntityType() As Type
        Return GetType(V4_3.RegelstreckenTest.Ergebnis)
    End Function


End Class
End Namespace
