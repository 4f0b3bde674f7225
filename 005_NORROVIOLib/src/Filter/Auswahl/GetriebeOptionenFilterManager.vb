' Manages option selection for a list of gears (Getriebe) across eight option fields. For each
' field it keeps a selected value and a user value in a lazily built dictionary, offers the
' still-available values of a field in priority order with translated labels, and picks a single
' gear by narrowing the candidates field by field. The constructor seeds the user values and
' builds a FeldFilterHelper with this instance as its factory, so filtering goes through Create,
' which adds its own drive filter before delegating to the injected factory; priority orders come
' from the current GetriebeRepository, and both gear-picking methods end in Single, so they throw
' unless exactly one gear remains.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools
Imports Nova.Web.Language.V2

Namespace Filter.Auswahl
    Public Class GetriebeOptionenFilterManager
        Implements IFeldFilterFactory(Of GetriebeFeld, Getriebe)

#Region "Attributes"

        ''' <summary>
        ''' The eight option fields that get a selection entry; the dictionary built from this list
        ''' has keys only for these, so reading or writing any other field through the indexers
        ''' throws KeyNotFoundException.
        ''' </summary>
        Private Shared ReadOnly _getriebeOptionen As IEnumerable(Of GetriebeFeld) = New List(Of GetriebeFeld) From {GetriebeFeld.Verdrehspiel, GetriebeFeld.Schmierung, GetriebeFeld.Oberfläche, GetriebeFeld.AusführungAbtriebswelle, GetriebeFeld.AusführungAbtriebsflansch,
         GetriebeFeld.Antriebssystem, GetriebeFeld.DurchmesserSpannsystem, GetriebeFeld.AusführungAntrieb}

        ''' <summary>
        ''' Built on first access by GetGetriebeFeldAuswahl with an empty entry per option field;
        ''' the constructor's user-value loop or the first indexer access triggers the build.
        ''' </summary>
        Private ReadOnly _getriebeFeldAuswahl As ResettableLazy(Of Dictionary(Of GetriebeFeld, GetriebeFeldAuswahl)) = New ResettableLazy(Of Dictionary(Of GetriebeFeld, GetriebeFeldAuswahl))(AddressOf GetGetriebeFeldAuswahl)
        ''' <summary>
        ''' Injected factory whose filters Create passes on after adding its own.
        ''' </summary>
        Private ReadOnly _getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe)
        ''' <summary>
        ''' Set by FeldFilterHelperAktualisieren and used by VerfuegbareGetriebeOptionen to narrow
        ''' the gears for a field.
        ''' </summary>
        Private _feldFilterHelper As FeldFilterHelper(Of GetriebeFeld, Getriebe)

#End Region

#Region "Constructor"

        Public Sub New(getriebeListe As ReadOnlyCollection(Of Getriebe), baureihe As String, benutzerwerte As Dictionary(Of GetriebeFeld, String), motor As Motor, getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
            _getriebeFeldFilterFactory = getriebeFeldFilterFactory
            ' A null dictionary leaves every user value Nothing; each key must be one of the eight
            ' option fields or the indexer setter throws.
            If benutzerwerte IsNot Nothing Then
                For Each nameWertPaar In benutzerwerte
                    Me.Benutzerwerte(nameWertPaar.Key) = nameWertPaar.Value
                Next
            End If

            Me.Baureihe = baureihe
            Me.AlleGetriebe = getriebeListe
            Me.Motor = motor

            ' Passes Me as the factory, so the helper obtains its filters from Create below, which
            ' relies on _getriebeFeldFilterFactory having been assigned first.
            FeldFilterHelperAktualisieren(Me)
        End Sub

#End Region

#Region "Public Members"

        ''' <summary>
        ''' Builds the language key for a field value, e.g. feldName "F" and wert "W" give
        ''' "Pkey_F_W"; GetBezeichnung looks this key up in the language.
        ''' </summary>
        Public Shared Function GetSprachCode(feldName As String, wert As String) As String
            Return $"Pkey_{feldName}_{wert}"
        End Function

        Public Property Baureihe As String
        Public Property AlleGetriebe As ReadOnlyCollection(Of Getriebe)
        ''' <summary>
        ''' When False, VerfuegbareGetriebeOptionen returns Nothing instead of a list.
        ''' </summary>
        Public Property SchlüsselfilterÜbersetzungGewählt As Boolean

        ''' <summary>
        ''' When Nothing, the clamping-diameter priorities come from the repository rule alone.
        ''' </summary>
        Public Property Motor As Motor

        ''' <summary>
        ''' Der ausgewählte Wert zu einem Getriebeoptionsfeld
        ''' </summary>
        ''' <param name="feld">Das Getriebeoptionen-Feld.</param>
        ''' <returns>Der ausgewählte Wert.</returns>
        Default Public Property AusgewaehlterWert(feld As GetriebeFeld) As String
            Get
                Return _getriebeFeldAuswahl.Value(feld).AusgewaehlterWert
            End Get
            Set(value As String)
                _getriebeFeldAuswahl.Value(feld).AusgewaehlterWert = value
            End Set
        End Property

        ''' <summary>
        ''' Der vom Benutzer angegebene Wert für ein GetriebeFeld (bzw. die Getriebeoption).
        ''' </summary>
        ''' <param name="feld">Das GetriebeFeld.</param>
        ''' <returns>Der nutzerspezifische Wert.</returns>
        Public Property Benutzerwerte(feld As GetriebeFeld) As String
            Get
                Return _getriebeFeldAuswahl.Value(feld).BenutzerWert
            End Get
            Set(value As String)
                _getriebeFeldAuswahl.Value(feld).BenutzerWert = value
            End Set
        End Property

        Public ReadOnly Property Benutzerwerte() As Dictionary(Of GetriebeFeld, String)
            Get
                ' Snapshot: a new dictionary holding the user value of each of the eight fields,
                ' so editing it does not change the stored values.
                Return _getriebeFeldAuswahl.Value.ToDictionary(Function(kvp) kvp.Key, Function(kvp) kvp.Value.BenutzerWert)
            End Get
        End Property

        Public ReadOnly Property VerfuegbareGetriebeOptionen(getriebeFeld As GetriebeFeld, language As Nova.Web.Language.V2.Language) As List(Of WertMitBezeichnung)
            Get
                ' Only gears that pass the helper's filters for this field are considered, using
                ' the selected values stored at the time of the call.
                Dim gefilterteGetriebe = _feldFilterHelper.FeldFilterAnwenden(AlleGetriebe, getriebeFeld)
                Dim verdrehspielPrioListe = GetPrioritäten(getriebeFeld, gefilterteGetriebe)
                ' Distinct values of this field among the filtered gears, read through the field's
                ' OptionSelector.
                Dim verfügbareWerteListe = gefilterteGetriebe.Select(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(getriebeFeld).OptionSelector).Distinct.ToList

                ' ApplyPrio orders the values by the priority list and drops those the list lacks;
                ' the result is labelled, or Nothing if SchlüsselfilterÜbersetzungGewählt is
                ' False.
                Return GetWertMitBezeichnungListe(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(getriebeFeld).FeldName, ApplyPrio(verdrehspielPrioListe, verfügbareWerteListe), language)
            End Get
        End Property

        ''' <summary>
        ''' Walks the option fields in a fixed order; GetVerfügbareGetriebe throws if a step finds
        ''' no usable value, and the final Single throws unless exactly one gear is left.
        ''' </summary>
        Public Function GetPriorisiertesGetriebe(startGetriebeListe As ReadOnlyCollection(Of Getriebe)) As Getriebe
            ' Each step receives only the gears kept by the previous one, so the order of the
            ' calls below sets precedence: an earlier field's preferred value limits what later
            ' fields can choose.
            Dim verfügbareGetriebe As IList(Of Getriebe) = startGetriebeListe

            ' Nacheinander die Listen mit verfügbaren Getrieben berechnen.
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.Verdrehspiel)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.Schmierung)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.Oberfläche)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.AusführungAbtriebswelle)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.AusführungAbtriebsflansch)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.Antriebssystem)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.DurchmesserSpannsystem)
            verfügbareGetriebe = GetVerfügbareGetriebe(verfügbareGetriebe, GetriebeFeld.AusführungAntrieb)

            Return verfügbareGetriebe.Single
        End Function

        ''' <summary>
        ''' Gibt das "passendste" Getriebe aus der Liste ALLER Getriebe zurück, das den angegebenen Wert für die angegebene
        ''' Getriebeoption hat. Die Optionen, die bereits mit dem aktuell ausgewählten Getriebe übereinstimmen,
        ''' werden höher priorisiert.
        ''' </summary>
        Public Function GetPriorisiertesGetriebe(feld As GetriebeFeld, wert As String, ausgewähltesGetriebe As Getriebe) As Getriebe
            ' Stays Nothing if feld is none of the eight option fields, in which case the ToList
            ' further down throws.
            Dim gefilterteGetriebe As List(Of Getriebe) = Nothing
            Dim priorisierteGetriebe As Getriebe

            ' First stage: every gear from the whole list with the requested value for the chosen
            ' field; the Abtriebswelle option is compared as text via ToStringFast.
            If feld = GetriebeFeld.Verdrehspiel Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_Ver = wert).ToList
            End If
            If feld = GetriebeFeld.Schmierung Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_S = wert).ToList
            End If
            If feld = GetriebeFeld.Oberfläche Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_Obf = wert).ToList
            End If
            If feld = GetriebeFeld.AusführungAbtriebswelle Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_AbW.ToStringFast = wert).ToList
            End If
            If feld = GetriebeFeld.AusführungAbtriebsflansch Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_AbF = wert).ToList
            End If
            If feld = GetriebeFeld.Antriebssystem Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_AntrSys = wert).ToList
            End If
            If feld = GetriebeFeld.DurchmesserSpannsystem Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_Spa = wert).ToList
            End If
            If feld = GetriebeFeld.AusführungAntrieb Then
                gefilterteGetriebe = AlleGetriebe.Where(Function(g) g.OP_An = wert).ToList
            End If

            ' Copy kept as the fallback candidates before narrowing further.
            Dim passendeGetriebe As List(Of Getriebe) = gefilterteGetriebe.ToList

            ' Second stage keeps only gears whose other seven options equal those of
            ' ausgewähltesGetriebe. Example: with feld Schmierung and wert "X", a gear with OP_S
            ' "X" survives only if its Verdrehspiel, Oberfläche and remaining options match the
            ' selected gear.
            If feld <> GetriebeFeld.Verdrehspiel Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_Ver = ausgewähltesGetriebe.OP_Ver).ToList
            End If
            If feld <> GetriebeFeld.Schmierung Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_S = ausgewähltesGetriebe.OP_S).ToList
            End If
            If feld <> GetriebeFeld.Oberfläche Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_Obf = ausgewähltesGetriebe.OP_Obf).ToList
            End If
            If feld <> GetriebeFeld.AusführungAbtriebswelle Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_AbW = ausgewähltesGetriebe.OP_AbW).ToList
            End If
            If feld <> GetriebeFeld.AusführungAbtriebsflansch Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_AbF = ausgewähltesGetriebe.OP_AbF).ToList
            End If
            If feld <> GetriebeFeld.Antriebssystem Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_AntrSys = ausgewähltesGetriebe.OP_AntrSys).ToList
            End If
            If feld <> GetriebeFeld.DurchmesserSpannsystem Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_Spa = ausgewähltesGetriebe.OP_Spa).ToList
            End If
            If feld <> GetriebeFeld.AusführungAntrieb Then
                gefilterteGetriebe = gefilterteGetriebe.Where(Function(g) g.OP_An = ausgewähltesGetriebe.OP_An).ToList
            End If

            ' If no gear matches on all the other options, the priority walk chooses among the
            ' first-stage gears using user values and priority rules; otherwise the match must be
            ' unique, since Single throws on more than one.
            If Not gefilterteGetriebe.Any Then
                priorisierteGetriebe = GetPriorisiertesGetriebe(passendeGetriebe.AsReadOnly)
            Else
                priorisierteGetriebe = gefilterteGetriebe.Single
            End If

            Return priorisierteGetriebe
        End Function

#End Region

#Region "Private Members"

        Private Function GetGetriebeFeldAuswahl() As Dictionary(Of GetriebeFeld, GetriebeFeldAuswahl)
            ' One fresh GetriebeFeldAuswahl per option field, so all selected and user values
            ' start as Nothing.
            Return _getriebeOptionen.ToDictionary(Function(getriebeOption) getriebeOption, Function(getriebeOption) New GetriebeFeldAuswahl)
        End Function

        ''' <summary>
        ''' The result follows prioListe order and holds only values found in werteListe. Example:
        ''' prio {"b","a","c"} and werte {"a","b","x"} give {"b","a"}; "x" is dropped, and a value
        ''' repeated in prioListe would appear repeatedly.
        ''' </summary>
        Private Function ApplyPrio(prioListe As String(), werteListe As List(Of String)) As List(Of String)
            Dim resultWerteListe As List(Of String) = New List(Of String)
            For Each prioElement In prioListe
                If werteListe.Contains(prioElement) Then resultWerteListe.Add(prioElement)
            Next

            Return resultWerteListe
        End Function

        Private Function GetWertMitBezeichnungListe(feldname As String, wertListe As List(Of String), language As Nova.Web.Language.V2.Language) As List(Of WertMitBezeichnung)
            Dim wertMitBezliste As List(Of WertMitBezeichnung) = New List(Of WertMitBezeichnung)

            ' Wenn übersetzt werden soll wird die Liste mit übersetzungen erstellt
            ' Andernfalls Nothing zurückgeben
            If SchlüsselfilterÜbersetzungGewählt Then
                For Each Wert In wertListe
                    ' Each label is the language text for GetSprachCode(feldname, Wert).
                    wertMitBezliste.Add(New WertMitBezeichnung(Wert, GetBezeichnung(feldname, Wert, language)))
                Next
            Else
                Return Nothing
            End If
            Return wertMitBezliste
        End Function

        Private Function GetBezeichnung(feldname As String, wert As String, language As Nova.Web.Language.V2.Language) As String
            Dim pKey As String = GetSprachCode(feldname, wert)

            Return language.Text(pKey)
        End Function

        ''' <summary>
        ''' Returns the gears matching the first usable value: the user value wins when it is set
        ''' and occurs among the gears; otherwise the first priority value that occurs. Example:
        ''' empty user value, priorities {"p1","p2"}, gears with values {"p2","p3"}: p1 matches
        ''' nothing, so the gears with p2 are returned.
        ''' </summary>
        Private Function GetVerfügbareGetriebe(verfügbareGetriebe As IList(Of Getriebe), einschränkungsFeld As GetriebeFeld) As IList(Of Getriebe)
            Dim prioListe = GetPrioritäten(einschränkungsFeld, verfügbareGetriebe)
            ' Read through the indexer, so einschränkungsFeld must be one of the eight option
            ' fields.
            Dim benutzerwert = Benutzerwerte(einschränkungsFeld)

            ' The user value is checked again on every pass, but only inside this loop; with an
            ' empty priority list the loop body never runs and the exception below is reached even
            ' when the user value would match.
            For Each priowert In prioListe
                Select Case einschränkungsFeld
                    Case GetriebeFeld.Verdrehspiel
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_Ver = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Ver = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_Ver = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Ver = priowert).ToList
                        End If
                    Case GetriebeFeld.Schmierung
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_S = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_S = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_S = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_S = priowert).ToList
                        End If
                    Case GetriebeFeld.Oberfläche
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_Obf = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Obf = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_Obf = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Obf = priowert).ToList
                        End If
                    Case GetriebeFeld.AusführungAbtriebswelle
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_AbW.ToStringFast = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AbW.ToStringFast = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_AbW.ToStringFast = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AbW.ToStringFast = priowert).ToList
                        End If
                    Case GetriebeFeld.AusführungAbtriebsflansch
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_AbF = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AbF = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_AbF = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AbF = priowert).ToList
                        End If
                    Case GetriebeFeld.Antriebssystem
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_AntrSys = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AntrSys = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_AntrSys = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_AntrSys = priowert).ToList
                        End If
                    Case GetriebeFeld.DurchmesserSpannsystem
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_Spa = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Spa = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_Spa = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_Spa = priowert).ToList
                        End If
                    Case GetriebeFeld.AusführungAntrieb
                        If Not String.IsNullOrEmpty(benutzerwert) AndAlso verfügbareGetriebe.Any(Function(g) g.OP_An = benutzerwert) Then ' ====> Benutzerwert checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_An = benutzerwert).ToList
                        ElseIf verfügbareGetriebe.Any(Function(g) g.OP_An = priowert) Then ' ====> Prio checken.
                            Return verfügbareGetriebe.Where(Function(g) g.OP_An = priowert).ToList
                        End If
                    Case Else
                        Throw New UnhandledEnumValueException(einschränkungsFeld)
                End Select
            Next

            ' Reached when no priority value occurs among the gears and the user value is empty or
            ' absent.
            Throw New InvalidOperationException($"In der Liste der verfügbaren Getriebe wurde kein priorisierter Wert für das Feld {einschränkungsFeld.ToString()} gefunden.")
        End Function

        ''' <summary>
        ''' Gets the priority values for a field from the repository rule named by its option
        ''' column. Abtriebswelle uses the rule for the current Baureihe instead, and the clamping
        ''' diameter may be reordered by the motor shaft.
        ''' </summary>
        Private Function GetPrioritäten(feld As GetriebeFeld, verfügbareGetriebe As IEnumerable(Of Getriebe)) As String()
            Dim prioElemente As String()

            Select Case feld
                Case GetriebeFeld.Verdrehspiel
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_Ver")
                Case GetriebeFeld.Schmierung
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_S")
                Case GetriebeFeld.Oberfläche
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_Obf")
                Case GetriebeFeld.AusführungAbtriebswelle
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionBaureihePrioRegel(_Baureihe)
                Case GetriebeFeld.AusführungAbtriebsflansch
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_AbF")
                Case GetriebeFeld.Antriebssystem
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_AntrSys")
                Case GetriebeFeld.DurchmesserSpannsystem
                    Dim prioNachRegel As String() = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_Spa")

                    If Not Motor Is Nothing Then
                        Dim prioNachMotorwelle As String() = Repositories.Current.GetriebeRepository.GetGetriebeOptionMotorwellenRegel(Motor.DMotorwelle)

                        ' The motor-shaft order applies only if at least one candidate gear has
                        ' one of its values.
                        If verfügbareGetriebe.Select(Function(g) g.OP_Spa).Any(Function(g) prioNachMotorwelle.Contains(g)) Then ' Zahnrad mit Spannsystem gewählt ==> prio nach DMotorwelle auswerten
                            prioElemente = GetGetriebeOptionSpanndurchmesser(prioNachRegel, prioNachMotorwelle)
                        Else
                            prioElemente = prioNachRegel
                        End If
                    Else
                        prioElemente = prioNachRegel
                    End If
                Case GetriebeFeld.AusführungAntrieb
                    prioElemente = Repositories.Current.GetriebeRepository.GetGetriebeOptionPrioRegel("OP_An")
                Case Else
                    Throw New UnhandledEnumValueException(feld)
            End Select

            Return prioElemente
        End Function

        Private Function GetGetriebeOptionSpanndurchmesser(prioNachRegel() As String, prioNachMotorwelle() As String) As String()
            ' Motor-shaft values come first in their own order, followed by the rule values not
            ' among them. Example: rule {"a","b","c"} and motor {"c","d"} give {"c","d","a","b"};
            ' Except also drops repeats within the rule list.
            Dim verbleibtePrioRegel As IEnumerable(Of String) = prioNachRegel.Except(prioNachMotorwelle)
            Dim verdrehspielParameter As List(Of String) = New List(Of String)()
            verdrehspielParameter.AddRange(prioNachMotorwelle)
            verdrehspielParameter.AddRange(verbleibtePrioRegel)

            Return verdrehspielParameter.ToArray
        End Function

        Private Function GetVerfuegbareGetriebeOptionen(getriebeFeld As GetriebeFeld, feldName As String, language As Nova.Web.Language.V2.Language) As List(Of WertMitBezeichnung)
            ' Uses the priority list of getriebeFeld but always takes the distinct OP_Spa values
            ' of all gears, without filtering.
            Dim verdrehspielPrioListe = GetPrioritäten(getriebeFeld, AlleGetriebe)
            Dim verfügbareWerteListeSpanndurchmesser = AlleGetriebe.Select(Function(g) g.OP_Spa).Distinct.ToList

            Return GetWertMitBezeichnungListe(feldName, ApplyPrio(verdrehspielPrioListe, verfügbareWerteListeSpanndurchmesser), language)
        End Function

        Private Sub FeldFilterHelperAktualisieren(factory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
            ' The selector reads the stored selection at call time, so later changes made through
            ' the AusgewaehlterWert indexer reach the filters without rebuilding the helper.
            _feldFilterHelper = New FeldFilterHelper(Of GetriebeFeld, Getriebe)(factory, Function(ausgewaehltesFeld) _getriebeFeldAuswahl.Value(ausgewaehltesFeld).AusgewaehlterWert)
        End Sub

#End Region

#Region "Nested Types"

        ''' <summary>
        ''' Per-field selection state stored in the lazy dictionary.
        ''' </summary>
        Private Class GetriebeFeldAuswahl
            ''' <summary>
            ''' Aktuell im GUI gewählter Wert.
            ''' Wird zuerst mit dem BenutzerWert belegt und kann dann z.B. durch Filter geändert werden.
            ''' </summary>
            Public Property AusgewaehlterWert As String

            ''' <summary>
            ''' Vom Anwender festgelegter Wert.
            ''' </summary>
            Public Property BenutzerWert As String
        End Class

#End Region

#Region "IFeldFilterFactory implementation"

        ''' <summary>
        ''' Lazy iterator, so filters are produced only as the caller enumerates. For
        ''' AusführungAntrieb it first yields a filter keeping gears whose clamping-diameter option
        ''' equals the currently selected clamping diameter; it then yields whatever the injected
        ''' factory creates for the field.
        ''' </summary>
        Public Iterator Function Create(getriebeFeld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As IEnumerable(Of IFeldFilter(Of GetriebeFeld, Getriebe)) Implements IFeldFilterFactory(Of GetriebeFeld, Getriebe).Create
            Select Case getriebeFeld
                Case GetriebeFeld.AusführungAntrieb
                    ' ausgewaehlterWertErmitteln is invoked each time the predicate runs, so the
                    ' comparison uses the selection current at filter time rather than when the
                    ' filter was created.
                    Yield New GetriebeFeldFilter(getriebeFeld, Function(g) GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(GetriebeFeld.DurchmesserSpannsystem).OptionSelector.Invoke(g) = ausgewaehlterWertErmitteln(GetriebeFeld.DurchmesserSpannsystem), "Antrieb auf Durchmesser des Spannsystems einschränken.")
            End Select

            For Each getriebeFeldFilter In _getriebeFeldFilterFactory.Create(getriebeFeld, ausgewaehlterWertErmitteln)
                Yield getriebeFeldFilter
            Next
        End Function

#End Region

    End Class
End Namespace
