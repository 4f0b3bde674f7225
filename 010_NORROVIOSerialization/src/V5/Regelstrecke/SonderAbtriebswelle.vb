' Serialized form of a special output shaft, converted to and from the DriveControl object.
' DriveControl keeps the shaft dimensions as bare doubles in millimetres. FromDriveControl wraps
' each one as a millimetre length before storing it. ToDriveControl converts whatever unit was
' stored back to millimetres and hands over only the number. The generic base links this version
' to the V4_4 shaft for upgrades.
Imports NORROVIO.DriveControl.Einheiten

Namespace V5.Regelstrecke
Public Class SonderAbtriebswelle
	Inherits UpgradableEntity(Of Serialization.V4_4.Regelstrecke.SonderAbtriebswelle)

#Region "Fields"

	''' <summary>
	''' Length measure used both when wrapping raw doubles and when resolving the stored unit, so
	''' both directions agree on what the numbers mean.
	''' </summary>
	Private Const LängenMaß As Maß = Maß.Länge

#End Region

#Region "Constructors"

	''' <summary>
	'''     Ctor für die Deserialisierung
	''' </summary>
	Public Sub New()
	End Sub

#End Region

#Region "FromDriveControl"

	''' <summary>
	''' Returns Nothing for a missing shaft. Example: L3 = 12.5 is stored as Wert 12.5 with the
	''' millimetre unit's ID and is read back as 12.5.
	''' </summary>
	Public Shared Function FromDriveControl(sonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle) As SonderAbtriebswelle
		If sonderAbtriebswelle Is Nothing Then Return Nothing

		Return New SonderAbtriebswelle With {
			.Aktiv = sonderAbtriebswelle.Aktiv,
			.L3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L3)),
			.L4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L4)),
			.L5 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L5)),
			.L6 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L6)),
			.D3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D3)),
			.D4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D4)),
			.R = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.R)),
			.B = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.B)),
			.Werkstoff = sonderAbtriebswelle.Werkstoff
		}
	End Function

	''' <summary>
	''' Treats the input as already being in millimetres; nothing is converted here, only the unit
	''' is attached.
	''' </summary>
	Private Shared Function ToMillimeter(wert As Double) As DriveControl.Einheiten.TechnischerWert
		Dim mmEinheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
		Return New DriveControl.Einheiten.TechnischerWert(wert, mmEinheit, LängenMaß)
	End Function

	''' <summary>
	''' Converts from whichever length unit was stored, so a value kept in another unit still
	''' reaches DriveControl as millimetres.
	''' </summary>
	Private Shared Function UmrechnenInMillimeter(technischerWert As DriveControl.Einheiten.TechnischerWert) As DriveControl.Einheiten.TechnischerWert
		Dim mmEinheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
		Return DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, mmEinheit, LängenMaß)
	End Function

#End Region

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
	''' Every length property must be set, because ToDriveControl is called on each one directly.
	''' The gearbox goes to the DriveControl constructor, and Aktiv and Werkstoff are copied
	''' unchanged.
	''' </summary>
	Public Function ToDriveControl(fensaniaGetriebe As DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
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
