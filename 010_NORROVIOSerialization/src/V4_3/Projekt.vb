Option Infer Off
Option Explicit On
Option Strict On

Namespace V4_3
	''' <summary>
	''' Beinhaltet alle Informationen eines Projektes.
	'''
	''' Wird benötigt um zu sehen, wer die Kalkulation erstellt hat
	''' </summary>
	Public Class Projekt
		Inherits EntityBase

		''' <summary>
		''' Legt den Nachnamen der Person fest, die das
		''' AnlagenModell erstellt hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property ErstellerNachname As String

		''' <summary>
		''' Legt den Vornamen der Person fest, die das
		''' AnlagenModell erstellt hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property ErstellerVorname As String

		''' <summary>
		''' Legt den Firma der Person fest, die das
		''' AnlagenModell erstellt hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property ErstellerFirma As String

		''' <summary>
		''' Legt Datum des Zeitpunktes fest, zu dem
		''' das AnlagenModell erstellt wurde.
		''' </summary>
		Public Property ErstellDatum As DateTime

		#Region "User Contact Info for created-by"

		''' <summary>
		''' Legt die Anrede der Person fest, die das
		''' AnlagenModell erstellt hat. Diese Info kann sich von der Erstausgabedatei unterscheiden.
		''' </summary>
		''' <value>
		''' Enum-Werte der Enumeration <see cref="Anrede"/>.
		''' </value>
		Public Property ErstellAnrede As String

		''' <summary>
		''' Legt den akademischen Titel der Person fest, die das
		''' AnlagenModell erstellt hat. Diese Info kann sich von der Erstausgabedatei unterscheiden.
		''' </summary>
		''' <value>
		''' Enum-Werte der Enumeration <see cref="Titel"/>.
		''' </value>
		Public Property ErstellTitel As String

		''' <summary>
		''' Legt die Telefonummer der Person fest, die das
		''' AnlagenModell erstellt hat. Diese Info kann sich von der Erstausgabedatei unterscheiden.
		''' </summary>
		''' <value>
		''' Beliebiger Text zur Identifizierung der Telefonnummer der
		''' Person.
		''' </value>
		Public Property ErstellTelefon As String

		''' <summary>
		''' Legt die eMail der Person fest, die das
		''' AnlagenModell erstellt hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text zur Identifizierung der eMail-Adresse der
		''' Person.
		''' </value>
		Public Property ErstellEMail As String
		#End Region


		''' <summary>
		''' Legt den Nachnamen der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property GeaendertNachname As String

		''' <summary>
		''' Legt den Vornamen der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property GeaendertVorname As String

		''' <summary>
		''' Legt die Firma der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text.
		''' </value>
		Public Property GeaendertFirma As String

		''' <summary>
		''' Legt Datum des Zeitpunktes fest, zu dem
		''' das AnlagenModell geändert wurde.
		''' </summary>
		''' <value>
		''' Zeitpunkt, zu dem das AnlagenModell zuletzt
		''' geändert wurde.
		''' </value>
		Public Property GeaendertDatum As DateTime

		#Region "User Contact Info for ChangedBy"

		''' <summary>
		''' Legt die Anrede der Person fest, die das angezeigte
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Enum-Werte der Enumeration <see cref="Anrede"/>.
		''' </value>
		Public Property GeaendertAnrede As String

		''' <summary>
		''' Legt den akademischen Titel der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Enum-Werte der Enumeration <see cref="Titel"/>.
		''' </value>
		Public Property GeaendertTitel As String

		''' <summary>
		''' Legt die Telefonummer der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text zur Identifizierung der Telefonnummer der
		''' Person.
		''' </value>
		Public Property GeaendertTelefon As String

		''' <summary>
		''' Legt die eMail der Person fest, die das
		''' AnlagenModell zuletzt geändert hat.
		''' </summary>
		''' <value>
		''' Beliebiger Text zur Identifizierung der eMail-Adresse der
		''' Person.
		''' </value>
		Public Property GeaendertEMail As String

#End Region


	End Class
End Namespace
