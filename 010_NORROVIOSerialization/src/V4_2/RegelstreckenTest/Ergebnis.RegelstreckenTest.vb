' Converts a single calculation result between DriveControl and the V4_2 test file. It stores the
' result group as its enum name text and the item name next to the inherited technical value.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Serialization.V4_2.Regelstrecke

Namespace V4_2.RegelstreckenTest
    Public Class Ergebnis
        Inherits Regelstrecke.TechnischerWert

        Public Property Gruppe As String
        Public Property Name As String


        Public Shared Function FromDriveControl(source As KalkulationsErgebnis) As Ergebnis
            Dim result As New Ergebnis

            result.FillFromDriveControl(source)
            result.Gruppe = source.Key.Gruppe.ToString()
            result.Name = source.Key.Name

            Return result
        End Function

        Public Overloads Function ToDriveControl() As KalkulationsErgebnis


            ' Enum.Parse is case-sensitive here and throws ArgumentException when the stored text
            ' matches no KalkulationsErgebnisItemGruppe member.
            Dim gruppe As KalkulationsErgebnisItemGruppe = CType([Enum].Parse(GetType(KalkulationsErgebnisItemGruppe), Me.Gruppe), KalkulationsErgebnisItemGruppe)
            Dim maß = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(gruppe, Me.Name)
            ' Only Wert, the looked-up unit, the group and the name come from this object; every
            ' other constructor argument is a fixed value.
            Return New KalkulationsErgebnis(
                Me.Wert,
                0,
                Nothing,
                Nothing,
                Nothing,
                maß,
                gruppe,
                Me.Name,
                0,
                "")

        End Function

        Public Overrides Function GetPreviousEntityType() As Type
            GetPreviousEntityType = GetType(V4_1.RegelstreckenTest.Ergebnis)
        End Function
    End Class

End Namespace
