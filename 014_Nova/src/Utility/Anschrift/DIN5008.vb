' Holds the parts of a postal address as settable properties and renders them as text, both for
' the address field and for a one-line sender line. ToString puts the Zusatz block, which
' GetZusatz pads to three lines, before GetAdresse. GetAdresse joins the company and recipient
' blocks, then either a Postfach line or GetStrasse, then GetBestimmungsort; every block except
' the last ends with CrLf, and empty parts drop out. GetAbsenderZeile builds its pieces separately
' and joins only the non-empty ones. The flags Privatbrief, Warensendung and Auslandsanschrift
' decide which parts are used and how Ort is cased.
Imports System.Collections.Generic
Imports System.Linq

Namespace Utility.Anschrift
	''' <summary>
	''' Objekt zur Aufnahme einer frei Anschrift, aufgebaute nach DIN 5008
	''' </summary>
	''' <remarks></remarks>
	Public Class DIN5008
		Private mbAuslandsanschrift As Boolean
		Private mbPrivatbrief As Boolean
		Private mbWarensendung As Boolean
		Private mstrZusatzVermerk As String
		Private mstrFirma1 As String
		Private mstrFirma2 As String
		Private mstrAbteilung As String
		Private mstrAnrede As String
		Private mstrBerufsbezeichnung As String
		Private mstrAkademischerGrad As String
		Private mstrVorname As String
		Private mstrNachname As String
		Private mstrStrasse As String
		Private mstrHausnummer As String
		Private mstrStockwerk As String
		Private mstrWohnung As String
		Private mstrPostfach As String
		Private mstrPLZHausanschrift As String
		Private mstrPLZPostfach As String
		Private mstrOrt As String
		Private mstrLand As String
		''' <summary>
		''' Default label written before the Postfach number in both the address and the sender
		''' line; setting it to empty leaves just the number.
		''' </summary>
		Private mstrPostfachBezeichnung As String = "Postfach"

		Public Property Auslandsanschrift() As Boolean
			Get
				Return mbAuslandsanschrift
			End Get
			Set(ByVal Value As Boolean)
				mbAuslandsanschrift = Value
			End Set
		End Property

		''' <summary>
		''' Privatbrief (Firma und Empfänger auf Hausanschrift)
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Property Privatbrief() As Boolean
			Get
				Return mbPrivatbrief
			End Get
			Set(ByVal Value As Boolean)
				mbPrivatbrief = Value
			End Set
		End Property

		''' <summary>
		''' Warensendung (Strasse und Hausnummer Angabe nicht erlaubt)
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Property Warensendung() As Boolean
			Get
				Return mbWarensendung
			End Get
			Set(ByVal Value As Boolean)
				mbWarensendung = Value
			End Set
		End Property

		Public Property ZusatzVermerk() As String
			Get
				Return mstrZusatzVermerk
			End Get
			Set(ByVal Value As String)
				' At most two CrLf, meaning three lines, are accepted because GetZusatz pads the
				' block up to three lines; Nothing and empty text pass IsValid.
				If IsValid(Value, 2) = False Then Throw New InvalidOperationException("In ZusatzVermerk sind maximal drei Zeilen erlaubt.")
				mstrZusatzVermerk = Value
			End Set
		End Property

		Public Property Firma1() As String
			Get
				Return mstrFirma1
			End Get
			Set(ByVal Value As String)
				mstrFirma1 = Value
			End Set
		End Property

		Public Property Firma2() As String
			Get
				Return mstrFirma2
			End Get
			Set(ByVal Value As String)
				mstrFirma2 = Value
			End Set
		End Property

		Public Property Abteilung() As String
			Get
				Return mstrAbteilung
			End Get
			Set(ByVal Value As String)
				mstrAbteilung = Value
			End Set
		End Property

		Public Property Anrede() As String
			Get
				Return mstrAnrede
			End Get
			Set(ByVal Value As String)
				mstrAnrede = Value
			End Set
		End Property

		Public Property Berufsbezeichnung() As String
			Get
				Return mstrBerufsbezeichnung
			End Get
			Set(ByVal Value As String)
				mstrBerufsbezeichnung = Value
			End Set
		End Property

		Public Property AkademischerGrad() As String
			Get
				Return mstrAkademischerGrad
			End Get
			Set(ByVal Value As String)
				mstrAkademischerGrad = Value
			End Set
		End Property

		Public Property Vorname() As String
			Get
				Return mstrVorname
			End Get
			Set(ByVal Value As String)
				mstrVorname = Value
			End Set
		End Property

		Public Property Nachname() As String
			Get
				Return mstrNachname
			End Get
			Set(ByVal Value As String)
				mstrNachname = Value
			End Set
		End Property

		Public Property Strasse() As String
			Get
				Return mstrStrasse
			End Get
			Set(ByVal Value As String)
				mstrStrasse = Value
			End Set
		End Property

		Public Property Hausnummer() As String
			Get
				Return mstrHausnummer
			End Get
			Set(ByVal Value As String)
				mstrHausnummer = Value
			End Set
		End Property

		Public Property Stockwerk() As String
			Get
				Return mstrStockwerk
			End Get
			Set(ByVal Value As String)
				mstrStockwerk = Value
			End Set
		End Property

		Public Property Wohnung() As String
			Get
				Return mstrWohnung
			End Get
			Set(ByVal Value As String)
				mstrWohnung = Value
			End Set
		End Property

		Public Property Postfach() As String
			Get
				Return mstrPostfach
			End Get
			Set(ByVal Value As String)
				mstrPostfach = Value
			End Set
		End Property

		''' <summary>
		''' Postfachbezeichnung, default "Postfach"
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Property PostfachBezeichnung As String
			Get
				Return mstrPostfachBezeichnung
			End Get
			Set(value As String)
				mstrPostfachBezeichnung = value
			End Set
		End Property

		Public Property PLZHausanschrift() As String
			Get
				Return mstrPLZHausanschrift
			End Get
			Set(ByVal Value As String)
				mstrPLZHausanschrift = Value
			End Set
		End Property

		Public Property PLZPostfach() As String
			Get
				Return mstrPLZPostfach
			End Get
			Set(ByVal Value As String)
				mstrPLZPostfach = Value
			End Set
		End Property

		Public Property Ort() As String
			Get
				Return mstrOrt
			End Get
			Set(ByVal Value As String)
				mstrOrt = Value
			End Set
		End Property

		Public Property Land() As String
			Get
				Return mstrLand
			End Get
			Set(ByVal Value As String)
				' The country is stored in upper case, so GetBestimmungsort and GetAbsenderZeile
				' emit it in capitals without converting it again; Nothing stays Nothing.
				If Value IsNot Nothing Then Value = Value.ToUpper()
				mstrLand = Value
			End Set
		End Property

		''' <summary>
		''' When False, which is the default, GetEmpfaengerFirma joins department and contact person
		''' with ", " on one line; when True, they go on separate lines.
		''' </summary>
		Public Property AbteilungInEigeneZeileFuerEmpfaengerFirmen As Boolean

		Public Function GetZusatz() As String
			Dim s As String = ""
			Dim i As Integer

			' Adds 2 minus the number of CrLf already in the text. For example, a one-line vermerk
			' gets two leading breaks, so the vermerk always sits at the bottom of a three-line
			' block.
			For i = 1 To 2 - GetAnzahlCrLf(ZusatzVermerk)
				s = s & vbCrLf
			Next
			s = s & ZusatzVermerk
			GetZusatz = s
		End Function

		Public Function GetAdresse() As String
			Dim strBuffer As String = ""
			' When a company is set, Privatbrief puts the person above the company; otherwise the
			' company comes first, followed by department and contact person from
			' GetEmpfaengerFirma.
			If Tools.N2Str(GetFirma).Length > 0 Then
				If Privatbrief = True Then
					strBuffer &= GetEmpfaenger() & GetFirma()
				Else
					strBuffer &= GetFirma() & GetEmpfaengerFirma()
				End If
			Else
				strBuffer &= GetEmpfaenger()
			End If
			' Warensendung forces the street address even when a Postfach is set.
			' GetBestimmungsort uses the same test, so the PLZ always matches the line written
			' here.
			If Warensendung = False And Tools.N2Str(Postfach).Length > 0 Then
				If Not String.IsNullOrEmpty(mstrPostfachBezeichnung) Then
					' A space is added only when the label lacks a trailing one, so "Postfach" and
					' "Postfach " both yield "Postfach 1234".
					If mstrPostfachBezeichnung.EndsWith(" ") Then
						strBuffer &= mstrPostfachBezeichnung
					Else
						strBuffer &= mstrPostfachBezeichnung & " "
					End If
				End If
				strBuffer &= Postfach & vbCrLf
			Else
				strBuffer &= GetStrasse()
			End If
			' This is the last block and has no trailing CrLf, so the address text ends on the
			' town or, for a foreign address, on the country.
			strBuffer &= GetBestimmungsort()

			Return strBuffer
		End Function

		''' <summary>
		''' Die Absenderzeile nach DIN 5008
		''' #WarensendungBeachten  ' Für Absender wird immer eine Postfachanschrift verwendet, daher hier nicht relevant
		''' </summary>
		''' <param name="pstrTrenner">Der Trenner, der zwischen den einzelnen Zeileneinträgen geschrieben wird.<example>Beispiel: ", "</example></param>
		''' <see cref="http://www.1-2-3.de/normung/din-5008.htm#5.1"/>
		''' <remarks></remarks>
		Public Function GetAbsenderZeile(ByVal pstrTrenner As String) As String
			Dim pieces As New List(Of String)
			pieces.Add(GetAbsenderZeileFirmaPrivatPerson())

			pieces.Add(GetAbsenderZeileStrasse())
			pieces.Add(GetAbsenderZeileBestimmungsort())

			If Auslandsanschrift AndAlso Not String.IsNullOrEmpty(Land) Then pieces.Add(Land)

			' Empty parts are dropped so no doubled separators appear; for example, "Name",
			' "Hauptstr. 5" and "12345 Ort" joined with ", " give "Name, Hauptstr. 5, 12345 Ort".
			Return String.Join(pstrTrenner, pieces.Where(Function(p) Not String.IsNullOrEmpty(p)))
		End Function

		''' <summary>
		''' Die Absenderzeile nach DIN 5008 mit "Komma Leerzeichen" als Trenner
		''' </summary>
		''' <see cref="http://www.1-2-3.de/normung/din-5008.htm#5.1"/>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetAbsenderZeile() As String
			Return GetAbsenderZeile(", ")
		End Function

		Private Function GetAbsenderZeileFirmaPrivatPerson() As String
			Dim elements As New List(Of String)
			' Firma1 replaces the personal name entirely; Firma2, Anrede and AkademischerGrad
			' never appear in the sender line.
			If String.IsNullOrEmpty(Firma1) Then
				If Not String.IsNullOrEmpty(Vorname) Then elements.Add(Vorname)
				If Not String.IsNullOrEmpty(Nachname) Then elements.Add(Nachname)
			Else
				elements.Add(Firma1)
			End If
			Return String.Join(" ", elements)
		End Function

		Private Function GetAbsenderZeileStrasse() As String
			Dim pieces As New List(Of String)
			'Wenn es eine Warensendung ist oder die Sendung kein Postfach hat, die
			'Straßenadresse eintragen
			If Warensendung = False And Not String.IsNullOrEmpty(Postfach) Then
				' String.Join puts a single space between label and number; Stockwerk and Wohnung
				' are never part of the sender line.
				If Not String.IsNullOrEmpty(PostfachBezeichnung) Then pieces.Add(PostfachBezeichnung)
				pieces.Add(Postfach)
			Else
				If Not String.IsNullOrEmpty(Strasse) Then pieces.Add(Strasse)
				If Not String.IsNullOrEmpty(Hausnummer) Then pieces.Add(Hausnummer)
			End If

			Return String.Join(" ", pieces)
		End Function

		Private Function GetAbsenderZeileBestimmungsort() As String
			Dim pieces As New List(Of String)
			' Uses the same Postfach test as GetAbsenderZeileStrasse, so the Postfach PLZ pairs
			' with the Postfach line and the house PLZ pairs with the street.
			If Warensendung = False AndAlso Not String.IsNullOrEmpty(Postfach) Then
				If Not String.IsNullOrEmpty(PLZPostfach) Then pieces.Add(PLZPostfach)
			ElseIf Not String.IsNullOrEmpty(PLZHausanschrift) Then
				pieces.Add(PLZHausanschrift)
			End If

			If Not String.IsNullOrEmpty(Ort) Then
				' Foreign town names are upper-cased, matching GetBestimmungsort.
				If Auslandsanschrift Then
					pieces.Add(Ort.ToUpper)
				Else
					pieces.Add(Ort)
				End If
			End If

			Return String.Join(" ", pieces)
		End Function


		''' <summary>
		''' Die Anschrift gemäß den Vorgaben der DIN 5008
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Overrides Function ToString() As String
			Dim strBuffer As String = ""

			strBuffer &= GetZusatz()
			' Separates the Zusatz block from the address. For example, a one-line vermerk
			' "Einschreiben" gives two breaks, the text and then this break, so the address starts
			' on the fourth line.
			If strBuffer.Length > 0 Then strBuffer &= vbCrLf
			strBuffer &= GetAdresse()

			Return strBuffer
		End Function

		Private Sub CheckAnschriftZoneBereich(ByVal pstrText As String, ByVal pstrBereich As String)
			If Not IsValid(pstrText, 0) Then Throw New System.InvalidOperationException("In der Anschriftzone sind keine manuelle Zeilenumbrüche erlaubt. [" & pstrBereich & "]")
		End Sub

		''' <summary>
		''' Überprüft, ob der übergebene Text nicht mehr als die übergebene
		''' Anzahl Zeilenumbrüche enthält
		''' </summary>
		''' <param name="pstrText"></param>
		''' <param name="pintAnzahlCrLf"></param>
		''' <remarks></remarks>
		Private Function IsValid(ByVal pstrText As String, ByVal pintAnzahlCrLf As Integer) As Boolean
			' Nothing or empty text contains no line breaks, so it always passes.
			If pstrText Is Nothing OrElse pstrText.Length = 0 Then
				Return True
			Else
				Return GetAnzahlCrLf(pstrText) <= pintAnzahlCrLf
			End If
		End Function

		''' <summary>
		''' Counts CrLf pairs by repeated IndexOf and stops once the match found is the last one.
		''' For example, "a"+CrLf+"b"+CrLf+"c" finds index 1, then 4, which equals LastIndexOf, and
		''' returns 2.
		''' </summary>
		Private Function GetAnzahlCrLf(ByVal pstrText As String) As Integer
			Dim iStart As Integer
			Dim iLen As Integer

			If Tools.N2Str(pstrText).Length = 0 Then Return 0

			Do
				iStart = pstrText.IndexOf(vbCrLf, iStart)
				If iStart > -1 Then
					iLen += 1
					If iStart = pstrText.LastIndexOf(vbCrLf) Then Exit Do
					' Steps one character past the match so the next IndexOf finds the following
					' pair.
					iStart = iStart + 1
				Else
					Exit Do
				End If
			Loop
			Return iLen
		End Function

		Protected Overridable Function GetFirma() As String
			Dim strBuffer As String = ""

			' Firma1 and Firma2 each take their own line, and the block ends with CrLf only when
			' one of them is set, so with no company the result is empty and GetAdresse takes the
			' no-company branch.
			If Tools.N2Str(Firma1).Length > 0 Then strBuffer = strBuffer & Firma1
			If Tools.N2Str(Firma2).Length > 0 Then
				If strBuffer.Length > 0 Then strBuffer &= vbCrLf
				strBuffer = strBuffer & Firma2
			End If
			If strBuffer.Length > 0 Then strBuffer &= vbCrLf
			Return strBuffer
		End Function

		Protected Overridable Function GetEmpfaenger() As String
			Dim strBuffer As String = ""

			' Anrede and Berufsbezeichnung form the first line and the name forms the second. For
			' example, Anrede "Herrn", grade "Dr.", Vorname "A" and Nachname "B" give "Herrn "
			' CrLf "Dr. A B" CrLf.
			If Tools.N2Str(Anrede).Length > 0 Then strBuffer = strBuffer & Anrede & " "
			strBuffer = strBuffer & Berufsbezeichnung
			If Tools.N2Str(strBuffer).Length > 0 Then strBuffer = strBuffer & vbCrLf
			If Tools.N2Str(AkademischerGrad).Length > 0 Then strBuffer = strBuffer & AkademischerGrad & " "
			If Tools.N2Str(Vorname).Length > 0 Then strBuffer = strBuffer & Vorname & " "
			If Tools.N2Str(Nachname).Length > 0 Then strBuffer = strBuffer & Nachname
			If Tools.N2Str(strBuffer).Length > 0 Then strBuffer = strBuffer & vbCrLf

			Return strBuffer
		End Function

		''' <summary>
		''' Bildet die Ansprechpartnerzeile (Name inkl. der Abteilungsangabe) des Empfängers
		''' Wobei die Ansprechpartnerzeile immer mit " : " von der Abteilungsangabe getrennt ist.
		''' Dies ist für eine korrekte DIN 5008 Anschrift sehr wichtig zu beachten! 
		''' </summary>
		''' <returns></returns>
		''' <remarks>
		''' Quelle: http://www.1-2-3.de/normung/din-5008.htm#3.4
		'''         http://www.hart-team.de/din-5008-brief-aufbau-b2.html#brief_din_5008_adresse_und_empfaenger
		''' </remarks>
		Protected Overridable Function GetEmpfaengerFirma() As String
			Dim strBuffer As String = ""
			Dim ansprechpartner = GetAnsprechpartnerZeile()

			' For example, Abteilung "Einkauf" with contact "Frau B" gives "Einkauf, Frau B" and a
			' CrLf, or two separate lines when AbteilungInEigeneZeileFuerEmpfaengerFirmen is set.
			If Tools.N2Str(Abteilung).Length > 0 Then
				strBuffer &= Abteilung
				' The separator is written only when a contact follows, so a department on its own
				' carries no trailing ", ".
				If Not String.IsNullOrEmpty(ansprechpartner) Then
					If AbteilungInEigeneZeileFuerEmpfaengerFirmen Then
						strBuffer &= vbCrLf
					Else
						strBuffer &= ", "
					End If
				End If
			End If
			If Not String.IsNullOrEmpty(ansprechpartner) Then
				strBuffer &= ansprechpartner
			End If
			If Tools.N2Str(strBuffer).Length > 0 Then strBuffer = strBuffer & vbCrLf

			Return strBuffer
		End Function

		Private Function GetAnsprechpartnerZeile() As String
			Dim strBuffer As String = String.Empty

			' Anrede, degree and name go on one line, each followed by a space except Nachname;
			' unlike GetEmpfaenger, Berufsbezeichnung is left out here.
			If Tools.N2Str(Anrede).Length > 0 Then strBuffer = strBuffer & Anrede & " "
			If Tools.N2Str(AkademischerGrad).Length > 0 Then strBuffer = strBuffer & AkademischerGrad & " "
			If Tools.N2Str(Vorname).Length > 0 Then strBuffer = strBuffer & Vorname & " "
			If Tools.N2Str(Nachname).Length > 0 Then strBuffer = strBuffer & Nachname
			Return strBuffer
		End Function


		Protected Overridable Function GetStrasse() As String
			Dim strBuffer As String = ""
			Dim strStockwerkWohnung As String = ""

			If Tools.N2Str(Strasse).Length > 0 Then strBuffer = strBuffer & Strasse
			If Tools.N2Str(Hausnummer).Length > 0 Then strBuffer = strBuffer & " " & Hausnummer
			If Tools.N2Str(Stockwerk).Length > 0 Then strStockwerkWohnung = strStockwerkWohnung & Stockwerk & " "
			If Tools.N2Str(Wohnung).Length > 0 Then strStockwerkWohnung = strStockwerkWohnung & Wohnung
			' Floor and flat are appended after " // "; for example, "Hauptstr.", "5", "3. OG" and
			' "links" give "Hauptstr. 5 // 3. OG links" plus CrLf.
			If strStockwerkWohnung.Length > 0 Then strBuffer = strBuffer & " // " & strStockwerkWohnung
			If strBuffer.Length > 0 Then strBuffer = strBuffer & vbCrLf

			Return strBuffer
		End Function

		Protected Overridable Function GetBestimmungsort() As String
			Dim strBuffer As String = ""

			' PLZPostfach belongs with the Postfach line that GetAdresse writes under the same
			' condition; otherwise PLZHausanschrift is used.
			If Warensendung = False And Tools.N2Str(Postfach).Length > 0 Then
				If Tools.N2Str(PLZPostfach).Length > 0 Then strBuffer = strBuffer & PLZPostfach & " "
			Else
				If Tools.N2Str(PLZHausanschrift).Length > 0 Then strBuffer = strBuffer & PLZHausanschrift & " "
			End If
			If Tools.N2Str(Ort).Length > 0 Then
				If Auslandsanschrift Then
					strBuffer = strBuffer & Ort.ToUpper
				Else
					strBuffer = strBuffer & Ort
				End If
			End If
			' For a foreign address, Land, already upper-cased by its setter, goes on its own
			' final line after the PLZ and the upper-cased Ort.
			If Auslandsanschrift Then
				If strBuffer.Length > 0 Then strBuffer = strBuffer & vbCrLf
				strBuffer = strBuffer & Land
			End If

			Return strBuffer
		End Function
	End Class

End Namespace
