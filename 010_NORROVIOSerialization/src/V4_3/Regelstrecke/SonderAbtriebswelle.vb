' Converts special output-shaft dimensions between two forms. DriveControl holds them as plain
' Doubles, and this serialized form holds each one as a TechnischerWert with a unit ID.
' FromDriveControl treats every source Double as millimetres: ToMillimeter wraps each one before
' TechnischerWert.FromDriveControl stores its number and unit ID. ToDriveControl reverses this. It
' resolves each stored unit under the length measure, scales it to millimetres with
' UmrechnenInMillimeter and keeps only the number, so the DriveControl side always receives
' millimetres. Aktiv and Werkstoff pass through unchanged in both directions.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions

Namespace V4_3.Regelstrecke

    ''' <summary>
    ''' Spezielle Daten des Abtriebellements. Relevant, wenn Getriebe.PCKatalog.AbtriebElement= 'S'.
    ''' </summary>
    ''' <remarks>
    ''' This class is an exact copy of V4_2.SonderAbtriebswelle.
    ''' </remarks>
    Public Class SonderAbtriebswelle
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_2.Regelstrecke.SonderAbtriebswelle)

        ''' <summary>
        ''' Shared by the wrapping and the conversion path, so both directions resolve units under
        ''' the same length measure.
        ''' </summary>
        Private Const LängenMaß As NORROVIO.DriveControl.Einheiten.Maß = NORROVIO.DriveControl.Einheiten.Maß.Länge

        ''' <summary>
        ''' Werte aus DriveControl konvertieren
        ''' </summary>
        Public Shared Shadows Function FromDriveControl(
            quellWelle As NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle) As SonderAbtriebswelle
            ' A missing source shaft yields Nothing rather than an object with empty dimensions.
            If quellWelle Is Nothing Then Return Nothing

            ' Each dimension is first labelled as millimetres and then serialized. For example, a
            ' source L3 of 12.5 becomes a TechnischerWert with Wert 12.5 and the millimetre unit's
            ' ID.
            Return New SonderAbtriebswelle() With {
                    .Aktiv = quellWelle.Aktiv,
                    .L3 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.L3)),
                    .L4 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.L4)),
                    .L5 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.L5)),
                    .L6 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.L6)),
                    .D3 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.D3)),
                    .D4 = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.D4)),
                    .R = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.R)),
                    .B = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(ToMillimeter(quellWelle.B)),
                    .Werkstoff = quellWelle.Werkstoff
                }
        End Function
        ''' <summary>
        ''' No scaling happens here; the number is only tagged with the millimetre unit, so it must
        ''' already be in millimetres.
        ''' </summary>
        Private Shared Function ToMillimeter(wert As Double) As NORROVIO.DriveControl.Einheiten.TechnischerWert
            Dim millimeter As NORROVIO.DriveControl.Entities.Einheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(wert, millimeter, LängenMaß)
        End Function

        ''' <summary>
        ''' Technischer wert in Millimeter umrechnen
        ''' </summary>
        Private Shared Function UmrechnenInMillimeter(quellWert As NORROVIO.DriveControl.Einheiten.TechnischerWert) As NORROVIO.DriveControl.Einheiten.TechnischerWert
            ' Umrechnen scales a value stored in any other length unit to millimetres, so the Wert
            ' returned matches what FromDriveControl assumed on the way in.
            Dim einheitMillimeter As NORROVIO.DriveControl.Entities.Einheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
            Return DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(quellWert, einheitMillimeter, LängenMaß)
        End Function

#Region "Properties"

        Public Property Aktiv As Boolean
        Public Property L3 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property L4 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property L5 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property L6 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property D3 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property D4 As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property R As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property B As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        Public Property Werkstoff As String

        'Impliziter Konstruktor okay.
        Public Function ToDriveControl(fensaniaGetriebe As NORROVIO.DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
            ' All eight dimension properties must be non-Nothing, because each one is dereferenced
            ' for its ToDriveControl call. The gearbox goes to the constructor first, and the With
            ' block then assigns the properties in the listed order.
            Return New NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle(fensaniaGetriebe) With {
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

#End Region

    End Class
End Namespace
