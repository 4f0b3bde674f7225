' Serves as the abstract base for all serializable shapes and as the factory that turns a
' calculator entity into the matching shape. AusEntitaetEinlesen picks the subclass from the
' entity's FormTyp, and that subclass's constructor then rechecks the entity's runtime type, so
' enum and type must agree. InEntitaetLaden and ToV4_1 are the conversions back to the entity and
' forward to V4_1 that every shape must supply.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner
	''' <summary>
	''' XmlInclude lets XmlSerializer write and read each listed subclass wherever a KoerperForm is
	''' declared. A new shape must be added here as well as in the Select Case.
	''' </summary>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.AllgemeineTraegheit))>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.Kegelstumpf))>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.Kugel))>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.Quader))>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.HorizontalerZylinder))>
	<System.Xml.Serialization.XmlInclude(GetType(Formen.VertikalerZylinder))>
	Public MustInherit Class KoerperForm

		Public MustOverride ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform

		Public Shared Function AusEntitaetEinlesen(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm) As KoerperForm
			Select Case entitaet.FormTyp
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
					Return New Formen.HorizontalerZylinder(entitaet)
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
					Return New Formen.VertikalerZylinder(entitaet)
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
					Return New Formen.Quader(entitaet)
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
					Return New Formen.Kugel(entitaet)
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
					Return New Formen.Kegelstumpf(entitaet)
				Case DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
					Return New Formen.AllgemeineTraegheit(entitaet)
				Case Else
					' Any enum value not matched above raises UnhandledEnumValueException.
					Throw New UnhandledEnumValueException(entitaet.FormTyp)
			End Select
		End Function

		Public MustOverride Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm

		''' <summary>
		''' Im Serialisierer, wenn es keine Tiefe XML-Serialisierung gibt.
		''' </summary>
		Public MustOverride Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm

	End Class
End Namespace
