Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner.Formen
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4_3.MassentraegheitsRechner
	''' <summary>
	''' Entspricht einer Körperform
	''' </summary>
	<XmlInclude(GetType(Formen.AllgemeineTraegheit))>
	<XmlInclude(GetType(Formen.Kegelstumpf))>
	<XmlInclude(GetType(Formen.Kugel))>
	<XmlInclude(GetType(Formen.Quader))>
	<XmlInclude(GetType(Formen.HorizontalerZylinder))>
	<XmlInclude(GetType(Formen.VertikalerZylinder))>
	Public MustInherit Class KoerperForm
		Inherits UpgradableEntity
		''' <summary>
		''' Gibt den Fromtyp <see cref="DriveControl.Rechner.Mtr.Enums.Koerperform"/> aus, der auf der jeweiligen XML-Form fußt.
		''' </summary>
		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public MustOverride ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform

		''' <summary>
		''' Übergibt die zur XML-Form passende Entität.
		''' </summary>
		''' <returns>Eine Entität die zur XML-Form passt.</returns>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public MustOverride Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm

		''' <inheritdoc/>
		Public Overrides Function GetPreviousEntityType() As Type
			' Every 4.3 shape that does not override this is paired with the 4.2 KoerperForm base
			' type.
			Return GetType(V4_2.MassentraegheitsRechner.KoerperForm)
		End Function

		''' <summary>
		''' Erzeugt eine neue Instanz der <see cref="KoerperForm"/>-Klasse.
		''' </summary>
		''' <historyAdded>
		''' 01.08.2021
		''' </historyAdded>
		Protected Sub New()
		End Sub

		''' <summary>
		''' Liest eine Körperform aus dem Drive Control Assembly aus.
		''' </summary>
		''' <param name="entitaet">Die DRVCTRL-Körperform.</param>
		''' <returns>Eine neue Instanz von <see cref="KoerperForm"/> initialisiert auf Basis der DRVCTRL-Körperform.</returns>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm) As KoerperForm
			' Dispatch uses the engine's FormTyp, not its runtime type, and each constructor
			' checks the type again, so a mismatch throws TypeAccessException.
			Select Case entitaet.FormTyp

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
					Return New Formen.VertikalerZylinder(entitaet)

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
					Return New Formen.HorizontalerZylinder(entitaet)

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
					Return New Formen.AllgemeineTraegheit(entitaet)

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
					Return New Formen.Quader(entitaet)

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
					Return New Formen.Kegelstumpf(entitaet)

				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
					Return New Formen.Kugel(entitaet)

				Case Else
					' A new Koerperform value also needs an XmlInclude on this class and a branch
					' in GesamtSystem.FillFromPreviousVersion.
					Throw New UnhandledEnumValueException(entitaet.FormTyp)
			End Select
		End Function
	End Class
End Namespace
