' Carries SonderAbtriebswelle data between the DriveControl model and this serialized form, where
' each dimension is kept as a number plus a unit ID. FromDriveControl takes the model's bare
' numbers, labels them as millimetre values and stores them. ToDriveControl resolves each stored
' unit, converts the value into millimetres and hands back only the number, so the model side
' always receives millimetres. The Aktiv flag and the Werkstoff string pass through unchanged in
' both directions.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten

Namespace V4_2.Regelstrecke

    Public Class SonderAbtriebswelle
        Inherits UpgradableEntity(Of V4_1.Regelstrecke.SonderAbtriebswelle)

#Region "Fields"

        ''' <summary>
        ''' Measure passed to TechnischerWert.ToDriveControl, so each stored unit ID is looked up
        ''' among the length units. ToMillimeter and UmrechnenInMillimeter use Maß.Länge directly,
        ''' and the two must stay in agreement.
        ''' </summary>
        Private Const LängenMaß = Maß.Länge

#End Region 'Fields

#Region "Constructors"

        Public Sub New()
        End Sub

#End Region 'Constructors

#Region "Methods"

        ''' <summary>
        ''' Returns Nothing when the source is missing. Each dimension goes from a double to a
        ''' millimetre value to a stored Wert plus EinheitenID. For example, an L3 of 12.5 is stored
        ''' as Wert 12.5 with the millimetre unit's ID.
        ''' </summary>
        Public Shared Function FromDriveControl(quelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle) _
            As SonderAbtriebswelle
            If quelle Is Nothing Then Return Nothing

            Return New SonderAbtriebswelle With {
                .Aktiv = quelle.Aktiv,
                .L3 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.L3)),
                .L4 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.L4)),
                .L5 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.L5)),
                .L6 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.L6)),
                .D3 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.D3)),
                .D4 = TechnischerWert.FromDriveControl(ToMillimeter(quelle.D4)),
                .R = TechnischerWert.FromDriveControl(ToMillimeter(quelle.R)),
                .B = TechnischerWert.FromDriveControl(ToMillimeter(quelle.B)),
                .Werkstoff = quelle.Werkstoff
            }
        End Function

        ''' <summary>
        ''' Declares a bare model number to be in millimetres. Nothing is converted here: the number
        ''' is only paired with the unit.
        ''' </summary>
        Private Shared Function ToMillimeter(wert As Double) As DriveControl.Einheiten.TechnischerWert
            Dim millimeter = Einheitensystem.Instance.LaengeMM
            Return New DriveControl.Einheiten.TechnischerWert(wert, millimeter, Maß.Länge)
        End Function

        ''' <summary>
        ''' Converts a value held in any length unit into millimetres, so data saved with another
        ''' length unit still yields millimetre numbers for the model.
        ''' </summary>
        Private Shared Function UmrechnenInMillimeter(quellWert As DriveControl.Einheiten.TechnischerWert) As DriveControl.Einheiten.TechnischerWert
            Dim millimeter = Einheitensystem.Instance.LaengeMM
            Return Einheitensystem.Instance.Umrechnen(quellWert, millimeter, Maß.Länge)
        End Function

        ''' <summary>
        ''' Every dimension property must be set, because each one is dereferenced. Each stored
        ''' value is rebuilt with its saved unit, converted to millimetres and reduced to its
        ''' number, so the stored L3 of 12.5 mm comes back as 12.5. The gearbox passed in goes only
        ''' to the model constructor.
        ''' </summary>
        Public Function ToDriveControl(fensaniaGetriebe As DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) _
            As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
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

#End Region 'Methods

#Region "Properties"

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

#End Region 'Properties

    End Class

End Namespace
