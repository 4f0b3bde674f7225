' Converts the custom output shaft between the domain model, this V4 serial form and the V4_1
' form. The domain object keeps its eight lengths and diameters as plain Doubles taken as
' millimeters. FromDriveControl tags each of them as a millimeter value and stores the value and
' unit id. ToDriveControl resolves each stored unit id under the Länge measure and converts the
' value back into millimeters. ToV4_1 keeps each stored unit, so only the trip back to the domain
' normalizes units, while Aktiv and Werkstoff pass through unchanged.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace V4.Regelstrecke
''' <summary>
''' Serializable form of the custom output shaft. Every length and diameter is stored as a technical
''' value tied to the Länge measure.
''' </summary>
Public Class SonderAbtriebswelle

    ''' <summary>
    ''' Every length and diameter uses this measure, and a stored unit id only makes sense together
    ''' with it, so reading and writing must use the same measure.
    ''' </summary>
    Private Const LängenMaß As Einheiten.Maß = Einheiten.Maß.Länge

    Public Sub New()

    End Sub

    ''' <summary>
    ''' A Nothing shaft yields Nothing, so callers can pass an absent shaft straight through.
    ''' </summary>
    Public Shared Function FromDriveControl(sonderAbtriebswelle As NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle) As SonderAbtriebswelle
        If sonderAbtriebswelle Is Nothing Then
            Return Nothing
        End If

        Dim sonderAbtriebswelleSerialisiert As New SonderAbtriebswelle
        sonderAbtriebswelleSerialisiert.Aktiv = sonderAbtriebswelle.Aktiv
        ' The raw Double is labelled as millimeters, not converted, so a domain value of 120 is
        ' stored as Wert 120 with the millimeter unit id.
        sonderAbtriebswelleSerialisiert.L3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L3))
        sonderAbtriebswelleSerialisiert.L4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L4))
        sonderAbtriebswelleSerialisiert.L5 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L5))
        sonderAbtriebswelleSerialisiert.L6 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L6))
        sonderAbtriebswelleSerialisiert.D3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D3))
        sonderAbtriebswelleSerialisiert.D4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D4))
        sonderAbtriebswelleSerialisiert.R = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.R))
        sonderAbtriebswelleSerialisiert.B = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.B))
        sonderAbtriebswelleSerialisiert.Werkstoff = sonderAbtriebswelle.Werkstoff
        Return sonderAbtriebswelleSerialisiert
    End Function

    ''' <summary>
    ''' Attaches the millimeter unit without changing the number, so the input must already be in
    ''' millimeters.
    ''' </summary>
    Private Shared Function ToMillimeter(wert As Double) As Einheiten.TechnischerWert
        Dim millimeter As Einheit = Einheiten.Einheitensystem.Instance.LaengeMM
        Return New Einheiten.TechnischerWert(wert, millimeter, LängenMaß)
    End Function

    ''' <summary>
    ''' Converts from whatever unit the value carries into millimeters, so a file stored in another
    ''' length unit still yields millimeter Doubles.
    ''' </summary>
    Private Shared Function UmrechnenInMillimeter(technischerWert As Einheiten.TechnischerWert) As Einheiten.TechnischerWert
        Dim millimeter As Einheit = Einheiten.Einheitensystem.Instance.LaengeMM
        Return Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, millimeter, LängenMaß)
    End Function

    Public Property Aktiv As Boolean
    Public Property L3 As TechnischerWert
    Public Property L4 As TechnischerWert
    Public Property L5 As TechnischerWert
    Public Property L6 As TechnischerWert
    Public Property D3 As TechnischerWert
    Public Property D4 As TechnischerWert
    Public Property R As TechnischerWert
    Public Property B As TechnischerWert
    Public Property Werkstoff As String

    ''' <summary>
    ''' Each length is resolved through its stored unit id and written again with that same unit, so
    ''' no conversion happens here, and every length property must be set.
    ''' </summary>
    Public Function ToV4_1() As Serialization.V4_1.Regelstrecke.SonderAbtriebswelle
        Return New Serialization.V4_1.Regelstrecke.SonderAbtriebswelle With {
            .Aktiv = Aktiv,
            .L3 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(L3.ToDriveControl(LängenMaß)),
            .L4 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(L4.ToDriveControl(LängenMaß)),
            .L5 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(L5.ToDriveControl(LängenMaß)),
            .L6 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(L6.ToDriveControl(LängenMaß)),
            .D3 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(D3.ToDriveControl(LängenMaß)),
            .D4 = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(D4.ToDriveControl(LängenMaß)),
            .R = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(R.ToDriveControl(LängenMaß)),
            .B = V4_1.Regelstrecke.TechnischerWert.FromDriveControl(B.ToDriveControl(LängenMaß)),
            .Werkstoff = Werkstoff
        }
    End Function

    ''' <summary>
    ''' The gearbox goes to the domain constructor, and each length is resolved, converted to
    ''' millimeters and unwrapped, so a file written by FromDriveControl gives back the same
    ''' numbers.
    ''' </summary>
    Public Function ToDriveControl(fensaniaGetriebe As FensaniaGetriebe) As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
        Return New DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle(fensaniaGetriebe) With {
            .L3 = UmrechnenInMillimeter(L3.ToDriveControl(LängenMaß)).Wert,
            .L4 = UmrechnenInMillimeter(L4.ToDriveControl(LängenMaß)).Wert,
            .L5 = UmrechnenInMillimeter(L5.ToDriveControl(LängenMaß)).Wert,
            .L6 = UmrechnenInMillimeter(L6.ToDriveControl(LängenMaß)).Wert,
            .D3 = UmrechnenInMillimeter(D3.ToDriveControl(LängenMaß)).Wert,
            .D4 = UmrechnenInMillimeter(D4.ToDriveControl(LängenMaß)).Wert,
            .R = UmrechnenInMillimeter(R.ToDriveControl(LängenMaß)).Wert,
            .B = UmrechnenInMillimeter(B.ToDriveControl(LängenMaß)).Wert,
            .Werkstoff = Werkstoff,
            .Aktiv = Aktiv
        }
    End Function

End Class
End Namespace
