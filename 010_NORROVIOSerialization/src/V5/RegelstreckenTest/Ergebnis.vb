' Version 5 test result that converts to and from the DriveControl KalkulationsErgebnis. It keeps
' the group as enum-name text and the item name alongside the inherited Wert. FromDriveControl
' copies the base technical value, then the group and name. ToDriveControl parses the group back
' into the enum, looks up the unit measure for group and name, and builds a new result.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V5.Regelstrecke

Namespace V5.RegelstreckenTest
    Public Class Ergebnis
        Inherits Regelstrecke.TechnischerWert


        Public Property Gruppe As String

        Public Property Name As String

        Public Shared Function FromDriveControl(source As DriveControl.Entities.KalkulationsErgebnis) As Ergebnis
            Dim l As New Ergebnis
            l.FillFromDriveControl(source)

            l.Gruppe = source.Key.Gruppe.ToString
            l.Name = source.Key.Name

            Return l
        End Function

        Public Function ToDriveControl() As KalkulationsErgebnis
            ' Enum.Parse is case-sensitive and throws if Gruppe is Nothing or not a member name;
            ' text written by FromDriveControl through ToString parses back unchanged.
            Dim l_gruppe = CType([Enum].Parse(GetType(KalkulationsErgebnisItemGruppe), Gruppe), KalkulationsErgebnisItemGruppe)
            Dim lMaß = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(l_gruppe, Name)
            ' Only Wert, the measure, the group and the name are restored; the other arguments get
            ' zero, Nothing or an empty string.
            Return New KalkulationsErgebnis(Wert, 0, Nothing, Nothing, Nothing, lMaß, l_gruppe, Name, 0, "")
        End Function

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.RegelstreckenTest.Ergebnis)
        End Function
    End Class
End Namespace
