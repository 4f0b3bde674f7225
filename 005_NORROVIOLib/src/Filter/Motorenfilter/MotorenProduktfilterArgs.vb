' Holds the allowed values of a motor product filter: six arrays, one per motor attribute, and a
' motor passes only if each of its attribute values appears in the matching array.
Imports NORROVIO.DriveControl
Imports PELNOVAN.Tools

Namespace Filter.Motorenfilter

	Public Class MotorenProduktfilterArgs

#Region "Konstruktor"

		Public Sub New()
		End Sub

		Public Sub New(hersteller As String(), abgekuendigt As Boolean(), montagearten As String(), herkunft As Boolean(), motortypen As Motortyp(), motorauslegungen As Motorauslegung())
			Me.Hersteller = hersteller
			Me.Abgekuendigt = abgekuendigt
			Me.Montagearten = montagearten
			Me.Herkunft = herkunft
			Me.Motortypen = motortypen
			Me.Motorauslegungen = motorauslegungen
		End Sub


#End Region

#Region "Eigenschaften"

		Public Property Hersteller As String()
		Public Property Abgekuendigt As Boolean()
		Public Property Montagearten As String()
		Public Property Herkunft As Boolean()
		Public Property Motortypen As Motortyp()
		Public Property Motorauslegungen As Motorauslegung()

		Public ReadOnly Property VerfügbareOptionen As VerfügbareOptionen
			Get
				' A new VerfügbareOptionen is built from this instance on every read, so later
				' changes to the arrays show up in the next read.
				Return New VerfügbareOptionen(Me)
			End Get
		End Property

#End Region

	End Class

End Namespace
