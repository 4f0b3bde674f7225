' Loads gearbox catalogue tables from the database into lazily built in-memory collections and
' answers lookups against them. The central gearbox list is read first and filtered by the gearbox
' codes the user version allows. The series list, the dropdown summary and the copied list all
' read that list, and InitGetriebe resets those caches so they are rebuilt from it. Loss
' parameters and conductance values are grouped into lookups keyed by series, size, ratio and
' more. GetriebeInitialisieren fills per-gearbox computed fields after loading, and the nested
' GetriebeDetails condenses a gearbox list into value sets and ranges for dropdowns.
Imports System.Collections.ObjectModel
Imports Dapper
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Nova.Utility
Imports Nova.Web.Language.V2
Imports PELNOVAN.Tools
Imports SqlKata

Namespace Repositories

''' <summary>
''' Holds the gearbox catalogue tables. Each table is loaded by its own ResettableLazy on first
''' access and kept until that lazy is reset. Everything except the shaft-diameter and priority-rule
''' tables goes through _dataFactoryNorrovio directly, and those use DataFactory, which returns the same
''' factory.
''' </summary>
Public Class GetriebeRepository

#Region "Properties"
    ''' <summary>
    ''' Every catalogue table below is read through this factory's connection or its query method.
    ''' </summary>
    Private ReadOnly _dataFactoryNorrovio As DataFactory
    Private ReadOnly _dataFactoryCustomer As DataFactory
    ''' <summary>
    ''' Holds a separate list with the entries of _getriebe. It is built by InitNORROVIOGetriebe,
    ''' and InitGetriebe resets it so that it follows a reloaded gearbox list.
    ''' </summary>
    Private ReadOnly _norrovioGetriebe As ResettableLazy(Of ReadOnlyCollection(Of Getriebe)) = New ResettableLazy(Of ReadOnlyCollection(Of Getriebe))(AddressOf InitNORROVIOGetriebe)
    Private ReadOnly _getriebeAbtriebKerbenDIN As ResettableLazy(Of List(Of Getriebe_Abtrieb_Kerben_DIN)) = New ResettableLazy(Of List(Of Getriebe_Abtrieb_Kerben_DIN))(AddressOf InitGetriebeAbtriebKerbenDIN)
    Private ReadOnly _getriebeAbtriebKerbenFKM As ResettableLazy(Of List(Of Getriebe_Abtrieb_Kerben_FKM)) = New ResettableLazy(Of List(Of Getriebe_Abtrieb_Kerben_FKM))(AddressOf InitGetriebeAbtriebKerbenFKM)
    ''' <summary>
    ''' Output shaft rows in the query's sort order. GetGetriebeAbtrieb writes the resolved notch
    ''' records onto the cached row it finds, so later callers see them too.
    ''' </summary>
    Private ReadOnly _getriebeAbtrieb As ResettableLazy(Of List(Of GetriebeAbtrieb)) = New ResettableLazy(Of List(Of GetriebeAbtrieb))(AddressOf InitGetriebeAbtrieb)
    Private ReadOnly _getriebeBaureihen As ResettableLazy(Of List(Of GetriebeBaureihe)) = New ResettableLazy(Of List(Of GetriebeBaureihe))(AddressOf InitGetriebeBaureihen)
    Private ReadOnly _getriebeSchmierstoffe As ResettableLazy(Of List(Of GetriebeSchmierstoff)) = New ResettableLazy(Of List(Of GetriebeSchmierstoff))(AddressOf InitGetriebeSchmierstoffe)
    Private ReadOnly _getriebeWerkstoffe As ResettableLazy(Of List(Of GetriebeWerkstoff)) = New ResettableLazy(Of List(Of GetriebeWerkstoff))(AddressOf InitGetriebeWerkstoffe)
    Private ReadOnly _getriebeVerlustparameter As ResettableLazy(Of List(Of GetriebeVerlustparameter)) = New ResettableLazy(Of List(Of GetriebeVerlustparameter))(AddressOf InitGetriebeVerlustparameter)
    Private ReadOnly _getriebeLeitwerte As ResettableLazy(Of List(Of GetriebeLeitwert)) = New ResettableLazy(Of List(Of GetriebeLeitwert))(AddressOf InitGetriebeLeitwerte)
    ''' <summary>
    ''' Groups loss parameters by series, size, D30, ratio and lubrication. It is built from
    ''' _getriebeVerlustparameter, and InitGetriebeVerlustparameter resets it so that fresh rows
    ''' produce a fresh lookup.
    ''' </summary>
    Private ReadOnly _getriebeVerlustparameterSerieBaugroesseLookup As ResettableLazy(Of ILookup(Of Regelstrecke.Getriebe.GetriebeUmgebungsKey, GetriebeVerlustparameter)) = New ResettableLazy(Of ILookup(Of Regelstrecke.Getriebe.GetriebeUmgebungsKey, GetriebeVerlustparameter))(AddressOf InitGetriebeVerlustleistungenSerieBaugroesseLookup)
    ''' <summary>
    ''' Groups conductance values by series, size and ratio. It is built from _getriebeLeitwerte,
    ''' which resets it on reload.
    ''' </summary>
    Private ReadOnly _getriebeLeitwerteSerieBaugroesseLookup As ResettableLazy(Of ILookup(Of Regelstrecke.Getriebe.GetriebeLeitwerteKey, GetriebeLeitwert)) = New ResettableLazy(Of ILookup(Of Regelstrecke.Getriebe.GetriebeLeitwerteKey, GetriebeLeitwert))(AddressOf InitGetriebeLeitwertSerieBaugroesseLookup)
    ''' <summary>
    ''' Bearings keyed by name. Loading fails when two rows share a Lager_name, because ToDictionary
    ''' does not accept duplicate keys.
    ''' </summary>
    Private ReadOnly _getriebeLager As ResettableLazy(Of IReadOnlyDictionary(Of String, GetriebeLager)) = New ResettableLazy(Of IReadOnlyDictionary(Of String, GetriebeLager))(AddressOf InitGetriebeLager)
    Private ReadOnly _getriebePlaneten As ResettableLazy(Of IEnumerable(Of GetriebePlanet)) = New ResettableLazy(Of IEnumerable(Of GetriebePlanet))(AddressOf InitGetriebePlaneten)
    Private ReadOnly _getriebeMotorritzel As ResettableLazy(Of IEnumerable(Of GetriebeMotorritzel)) = New ResettableLazy(Of IEnumerable(Of GetriebeMotorritzel))(AddressOf InitGetriebeMotorritzel)
    Private ReadOnly _getriebePlanetentraeger As ResettableLazy(Of IEnumerable(Of GetriebePlanetentraeger)) = New ResettableLazy(Of IEnumerable(Of GetriebePlanetentraeger))(AddressOf InitGetriebePlanetentraeger)
    Private ReadOnly _getriebeWinkelEconomy As ResettableLazy(Of IEnumerable(Of GetriebeWinkelEconomy)) = New ResettableLazy(Of IEnumerable(Of GetriebeWinkelEconomy))(AddressOf InitGetriebeWinkelEconomy)
    Private ReadOnly _getriebeWinkelPrecision As ResettableLazy(Of IEnumerable(Of GetriebeWinkelPrecision)) = New ResettableLazy(Of IEnumerable(Of GetriebeWinkelPrecision))(AddressOf InitGetriebeWinkelPrecision)
    ''' <summary>
    ''' The user version and its expert mode decide which gearbox codes InitGetriebe accepts.
    ''' </summary>
    Private ReadOnly _benutzerversion As BenutzerversionMitProdukteinsatz
    Private ReadOnly _getriebeTieftemperaturen As ResettableLazy(Of IEnumerable(Of GetriebeTieftemperatur)) = New ResettableLazy(Of IEnumerable(Of GetriebeTieftemperatur))(AddressOf InitGetriebeTieftemperaturen)


    ''' <summary>
    ''' The gearbox list filtered by the allowed codes. The series list, the details summary and the
    ''' copied list are all derived from it.
    ''' </summary>
    Private ReadOnly _getriebe As ResettableLazy(Of ReadOnlyCollection(Of Getriebe)) = New ResettableLazy(Of ReadOnlyCollection(Of Getriebe))(AddressOf InitGetriebe)
    ''' <summary>
    ''' Maps a motor shaft diameter to its clamping-system options. A diameter may map to several
    ''' options.
    ''' </summary>
    Private ReadOnly _getriebeOptionMotorwellenRegel As ResettableLazy(Of ILookup(Of Double, String)) = New ResettableLazy(Of ILookup(Of Double, String))(AddressOf InitGetriebeOptionMotorwellenRegel)
    ''' <summary>
    ''' Maps a series to its priority list, which comes from splitting PrioRegel on semicolons.
    ''' </summary>
    Private ReadOnly _getriebeOptionBaureihePrioRegel As ResettableLazy(Of IDictionary(Of String, String())) = New ResettableLazy(Of IDictionary(Of String, String()))(AddressOf InitGetriebeOptionBaureihePrioRegel)
    ''' <summary>
    ''' Maps an option field name to its priority list, split the same way as the series rules.
    ''' </summary>
    Private ReadOnly _getriebeOptionPrioRegel As ResettableLazy(Of IDictionary(Of String, String())) = New ResettableLazy(Of IDictionary(Of String, String()))(AddressOf InitGetriebeOptionPrioRegel)
    ''' <summary>
    ''' Uses the private parameterless GetMotorwellenDurchmesser overload as its loader, not the
    ''' public lookup with two arguments.
    ''' </summary>
    Private ReadOnly _motorwellenDurchmesser As ResettableLazy(Of List(Of MotorwellenDurchmesser)) = New ResettableLazy(Of List(Of MotorwellenDurchmesser))(AddressOf GetMotorwellenDurchmesser)

    ''' <summary>
    ''' Summary of the filtered gearbox list, used to fill dropdown value sets and ranges.
    ''' </summary>
    Private ReadOnly _getriebeDetails As ResettableLazy(Of GetriebeDetails) = New ResettableLazy(Of GetriebeDetails)(AddressOf InitGetriebeDetails)
    Private ReadOnly _getriebeKenndaten As ResettableLazy(Of GetriebeKenndaten()) = New ResettableLazy(Of GetriebeKenndaten())(AddressOf InitGetriebeKenndaten)
    Private ReadOnly _getriebeSpannsysteme As ResettableLazy(Of GetriebeSpannsystem()) = New ResettableLazy(Of GetriebeSpannsystem())(AddressOf InitGetriebeSpannsystem)
    ''' <summary>
    ''' Structure rows keyed by series, size, ratio and stage count. A duplicate key makes the load
    ''' fail.
    ''' </summary>
    Private ReadOnly _getriebeStrukturen As ResettableLazy(Of Dictionary(Of GetriebeStrukturKey, GetriebeStruktur)) = New ResettableLazy(Of Dictionary(Of GetriebeStrukturKey, GetriebeStruktur))(AddressOf InitGetriebeStruktur)
    Private ReadOnly _getriebeVerzahnungen As ResettableLazy(Of GetriebeVerzahnung()) = New ResettableLazy(Of GetriebeVerzahnung())(AddressOf InitGetriebeVerzahnung)
    Private ReadOnly _getriebeWoehler As ResettableLazy(Of GetriebeWoehler()) = New ResettableLazy(Of GetriebeWoehler())(AddressOf InitGetriebeWoehler)
#End Region

#Region "Events"

    ''' <summary>
    ''' The event is Shared, so handlers attach to the class and not to a single repository
    ''' instance.
    ''' </summary>
    Public Shared Event GetriebeGeändert As EventHandler(Of MotorGetriebeChangedEventArgs)

#End Region


#Region "Publics"
    ''' <summary>
    ''' The constructor only stores the arguments. No table is read until one of the lazies is first
    ''' accessed.
    ''' </summary>
    Public Sub New(dataFactoryNorrovio As DataFactory, dataFactoryCustomer As DataFactory, benutzerversion As BenutzerversionMitProdukteinsatz)
        _dataFactoryNorrovio = dataFactoryNorrovio
        _dataFactoryCustomer = dataFactoryCustomer
        _benutzerversion = benutzerversion
    End Sub
    Public ReadOnly Property DataFactory As DataFactory
        Get
            Return _dataFactoryNorrovio
        End Get
    End Property
    ''' <summary>
    ''' Set this before calling GetriebeInitialisieren. Otherwise the FensaniaGetriebe objects and
    ''' the noise translations are not built.
    ''' </summary>
    Public Property FensaniaGetriebeLaden As Boolean
    ''' <summary>
    ''' Each of these shared functions builds a new array on every call, so a caller can change it
    ''' without affecting other callers.
    ''' </summary>
    Public Shared Function GetFlanschAbtriebshohlwellenMitPassstiftbohrung() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.H, GetriebeAbtriebswelle.J}
    End Function

    Public Shared Function GetFlanschWellen() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.D, GetriebeAbtriebswelle.E, GetriebeAbtriebswelle.M, GetriebeAbtriebswelle.Drei, GetriebeAbtriebswelle.Sechs, GetriebeAbtriebswelle.T}
    End Function

    Public Shared Function GetHohlwellen() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.F, GetriebeAbtriebswelle.G}
    End Function

    Public Shared Function GetAbtriebswellenMitPassfeder() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.A}
    End Function

    Public Shared Function GetGlatteAbtriebswellen() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.B}
    End Function

    Public Shared Function GetVerzahnteAbtriebswellen() As GetriebeAbtriebswelle()
        Return {GetriebeAbtriebswelle.C, GetriebeAbtriebswelle.K}
    End Function

    ''' <summary>
    ''' Only does the extra work when FensaniaGetriebeLaden was set beforehand. The language is
    ''' fetched once, outside the parallel loop, and each iteration writes only to its own gearbox.
    ''' </summary>
    Public Sub GetriebeInitialisieren()

        ' When the flag is false, the gearboxes keep whatever those two fields already hold. The
        ' series list below is loaded in both cases.
        If FensaniaGetriebeLaden Then
            Dim lang = Nova.Web.Language.V2.Language.Get("SPC")
            ' GetGetriebe triggers the database load here if the list has not been read yet, so
            ' the loop always runs over the cached instances.
            Parallel.ForEach(GetGetriebe(), Sub(g)
                                                g.FensaniaGetriebe = New Regelstrecke.Getriebe.FensaniaGetriebe(g)
                                                g.GeraeuschUebersetzt = GetGetriebeMitGeraeuschUebersetzung(g, lang)
                                            End Sub)
        End If
        ' Forces the series table to load now. Its loader needs _getriebe, which is already loaded
        ' at this point whenever the branch above ran.
        GetGetriebeBaureihen()

    End Sub

    ''' <summary>
    ''' Returns every gearbox that agrees with the given one in series, size, ratio, stage count and
    ''' the four option fields OP_An, OP_AbF, OP_AbW and OP_Ver. All other fields may differ. The
    ''' given gearbox is part of the result when it is in the loaded list.
    ''' </summary>
    Public Function GetD30Varianten(getriebe As Getriebe) As ReadOnlyCollection(Of Getriebe)
        Return GetGetriebe _
        .Where( Function(g) g.Serie = getriebe.Serie) _
        .Where( Function(g) g.Baugroesse = getriebe.Baugroesse) _
        .Where( Function(g) g.Uebersetzung = getriebe.Uebersetzung) _
        .Where( Function(g) g.AnzStufen = getriebe.AnzStufen) _
        .Where( Function(g) g.OP_An = getriebe.OP_An) _
        .Where( Function(g) g.OP_AbF = getriebe.OP_AbF) _
        .Where( Function(g) g.OP_AbW = getriebe.OP_AbW) _
        .Where( Function(g) g.OP_Ver = getriebe.OP_Ver) _
        .ToList _
        .AsReadOnly
    End Function

    Public Function GetGetriebeOptionMotorwellenRegel(motorwellendurchmesser As Double) As String()

        ' An ILookup already returns an empty sequence for a missing key, so an unknown diameter
        ' gives an empty array on either path.
        If _getriebeOptionMotorwellenRegel.Value.Contains(motorwellendurchmesser) Then
            Return _getriebeOptionMotorwellenRegel.Value(motorwellendurchmesser).ToArray()
        Else
            Return {}
        End If

    End Function

    Public Function GetGetriebeOptionBaureihePrioRegel(baureihe As String) As String()

        Dim res As String() = Nothing
        ' An unknown series returns a one-element array holding an empty string, not an empty
        ' array. Callers that iterate it therefore see one blank entry.
        If _getriebeOptionBaureihePrioRegel.Value.TryGetValue(baureihe, res) Then
            Return res
        Else
            Return {""}
        End If

    End Function

    Public Function GetGetriebeOptionPrioRegel(feldname As String) As String()

        Dim res As String() = Nothing
        ' Unlike the series rule, an unknown field name returns Nothing, so callers must check for
        ' it.
        If _getriebeOptionPrioRegel.Value.TryGetValue(feldname, res) Then
            Return res
        Else
            Return Nothing
        End If

    End Function

    Public Function GetGetriebe() As ReadOnlyCollection(Of Getriebe)
        Return _getriebe.Value
    End Function

    Public Function GetGetriebeLink(serie As String) As String
        ' Underscores are turned into hyphens before the lookup, for example "A_B" becomes "A-B".
        ' Because the series list only contains series that have loaded gearboxes, a series
        ' without any gearbox also throws here.
        Dim res = serie.Replace("_", "-")
        Dim getriebeBaureihe = GetGetriebeBaureihe(res)
        If getriebeBaureihe Is Nothing Then
            Throw New InvalidOperationException($"No web link could be found for '{res}'.")
        End If
        Return getriebeBaureihe.Link
    End Function

    Public Function GetGetriebe(produktschlüssel As String) As Getriebe
        ' Does a linear scan over the filtered list and returns the first gearbox with that
        ' product key, or Nothing.
        Return GetGetriebe().FirstOrDefault(Function(g) g.Produktschluessel = produktschlüssel)
    End Function

    Public Function GetGetribeKerbeDIN(kerbId As Double) As Getriebe_Abtrieb_Kerben_DIN
        ' Never returns Nothing: a KerbID with no matching row yields a newly created default
        ' record. The ID is compared as a Double with exact equality.
        Return If(_getriebeAbtriebKerbenDIN.Value.FirstOrDefault(Function(g) g.KerbID = kerbId),
            New Getriebe_Abtrieb_Kerben_DIN)
    End Function

    Public Function GetGetribeKerbeFKM(kerbId As Double) As Getriebe_Abtrieb_Kerben_FKM
        Return If(_getriebeAbtriebKerbenFKM.Value.FirstOrDefault(Function(g) g.KerbID = kerbId),
            New Getriebe_Abtrieb_Kerben_FKM)
    End Function

    Public Function GetGetriebeAbtrieb(typ As String, baugroesse As Integer, opAbf As String, opAbw As String, stufenTyp As  Integer) As GetriebeAbtrieb
        ' The caller must pass a combination that exists in the table. All five fields must match,
        ' and because of the query's sort order the first row in that order wins when several rows
        ' match.
        Dim abtrieb = _getriebeAbtrieb.Value.FirstOrDefault(Function(ga) ga.Abtrieb_typ = typ AndAlso ga.Abtrieb_bg = baugroesse AndAlso ga.Abtrieb_op_abf = opAbf AndAlso ga.Abtrieb_op_abw = opAbw AndAlso ga.Abtrieb_stufentyp.Equals(stufenTyp))
        ' Resolves the three DIN and the three FKM notch IDs. Any ID without a row gets a default
        ' record instead of Nothing.
        abtrieb.Getriebe_Abtrieb_Kerben_DIN_1 = GetGetribeKerbeDIN(abtrieb.Abtrieb_k1_DIN_ID)
        abtrieb.Getriebe_Abtrieb_Kerben_DIN_2 = GetGetribeKerbeDIN(abtrieb.Abtrieb_k2_DIN_ID)
        abtrieb.Getriebe_Abtrieb_Kerben_DIN_3 = GetGetribeKerbeDIN(abtrieb.Abtrieb_k3_DIN_ID)
        abtrieb.Getriebe_Abtrieb_Kerben_FKM_1 = GetGetribeKerbeFKM(abtrieb.Abtrieb_k1_FKM_ID)
        abtrieb.Getriebe_Abtrieb_Kerben_FKM_2 = GetGetribeKerbeFKM(abtrieb.Abtrieb_k2_FKM_ID)
        abtrieb.Getriebe_Abtrieb_Kerben_FKM_3 = GetGetribeKerbeFKM(abtrieb.Abtrieb_k3_FKM_ID)
        Return abtrieb
    End Function

    Public Function GetGetriebeMotorwellenDurchmesser() As List(Of MotorwellenDurchmesser)
        Return _motorwellenDurchmesser.Value
    End Function

    Public Function GetMotorwellenDurchmesser(Spannsystemdurchmesser As Double, wellendurchmesser As Double) As MotorwellenDurchmesser
        ' Both diameters must match exactly as Doubles. A value that differs only by rounding
        ' finds nothing, and the result is then Nothing.
        Return _motorwellenDurchmesser.Value.FirstOrDefault(Function(mw) mw.D30 = Spannsystemdurchmesser AndAlso mw.Dw = wellendurchmesser)
    End Function

    Public Function GetGetriebeBaureihen() As List(Of GetriebeBaureihe)
        Return _getriebeBaureihen.Value
    End Function

    Public Function GetGetriebeBaureihe(serie As String) As GetriebeBaureihe
        ' Only series that occur in the filtered gearbox list can be found here. Any other series
        ' returns Nothing.
        Return GetGetriebeBaureihen.FirstOrDefault(Function(g) g.Serie = serie)
    End Function

    Public Function GetGetriebeSchmierstoff(schmierstoff As String) As GetriebeSchmierstoff
        Return _getriebeSchmierstoffe.Value.FirstOrDefault(Function(g) g.Schmierstoff = schmierstoff)
    End Function

    Public Function GetGetriebeTieftemperatur(viskosität As String) As GetriebeTieftemperatur
        Return _getriebeTieftemperaturen.Value.FirstOrDefault(Function(g) g.Viskositaet = viskosität)

    End Function

    Public Function GetWerkstoffDichte(werkstoff As String) As Double
        ' First throws an InvalidOperationException for an unknown material, whereas
        ' GetGetriebeWerkstoff returns Nothing for the same input.
        Return _getriebeWerkstoffe.Value.First(Function(w) w.Werkstoff = werkstoff).Dichte
    End Function

    Public Function GetGetriebeWerkstoff(werkstoffmaterial As String) As GetriebeWerkstoff
        Return _getriebeWerkstoffe.Value.FirstOrDefault(Function(gw) gw.Werkstoff = werkstoffmaterial)
    End Function

    Public Function GetGetriebeWerkstoffeDropDownDataSource() As List(Of String)
        ' Returns each material name once, in ascending string order, for a dropdown.
        Return _getriebeWerkstoffe.Value.Select(Function(w) w.Werkstoff).Distinct.OrderBy(Function(w) w).ToList
    End Function

    Public Function GetGetriebeVerlustleistungen(umgebungKeys As Regelstrecke.Getriebe.GetriebeUmgebungsKey) As IEnumerable(Of GetriebeVerlustparameter)
        ' A key with no rows yields an empty sequence, not an exception.
        Return _getriebeVerlustparameterSerieBaugroesseLookup.Value(umgebungKeys)
    End Function

    Public Function GetGetriebeLeitwerte(leitwerteKeys As Regelstrecke.Getriebe.GetriebeLeitwerteKey) As IEnumerable(Of GetriebeLeitwert)
        Return _getriebeLeitwerteSerieBaugroesseLookup.Value(leitwerteKeys)
    End Function

    Public Function GetGetriebeLager(lagerName As String) As GetriebeLager
        ' A Nothing name returns Nothing without touching the dictionary, which would throw on a
        ' Nothing key. An unknown name also leaves value as Nothing.
        Dim value As GetriebeLager = Nothing
        If lagerName IsNot Nothing Then
            _getriebeLager.Value.TryGetValue(lagerName, value)
        End If
        Return value
    End Function

    Public Function GetGetriebePlanet(typ As String, baugroesse As Integer, iG As Double, anzStufen As Double) As GetriebePlanet
        ' All four fields must match. The ratio and the stage count are compared with
        ' Double.Equals, which requires exact equality.
        Return _getriebePlaneten.Value.FirstOrDefault(Function(gp) gp.Planet_typ = typ And gp.Planet_bg = baugroesse And gp.Planet_i_g.Equals(iG) And gp.Planet_anz_stufen.Equals(anzStufen))
    End Function

    Public Function GetGetriebeMotorritzel(typ As String, baugroesse As Integer, iG As Double, hohlwelle As String) As GetriebeMotorritzel
        Return _getriebeMotorritzel.Value.FirstOrDefault(Function(gmr) gmr.Ritzel_typ = typ And gmr.Ritzel_bg = baugroesse And gmr.Ritzel_ig = iG And gmr.Ritzel_mw = hohlwelle)
    End Function

    Public Function GetGetriebePlanetentraeger(typ As String, baugroesse As Integer, iG As Double) As GetriebePlanetentraeger
        Return _getriebePlanetentraeger.Value.FirstOrDefault(Function(gpt) gpt.Traeger_typ = typ And gpt.Traeger_bg = baugroesse And gpt.Traeger_ig.Equals(iG))
    End Function

    Public Function GetGetriebeWinkelEconomy(typ As String, baugroesse As Integer, iW As Integer, stufentyp As Integer) As GetriebeWinkelEconomy
        ' Matches on type, size and iW.
        Return _getriebeWinkelEconomy.Value.FirstOrDefault(Function(gw) gw.Winkel_typ = typ And gw.Winkel_bg = baugroesse And gw.Winkel_iw = iW)
    End Function

    Public Function GetGetriebeWinkelPrecision(typ As String, baugroesse As Integer, iW As Integer, stufentyp As Integer) As GetriebeWinkelPrecision
        ' The precision table additionally matches the stage type.
        Return _getriebeWinkelPrecision.Value.FirstOrDefault(Function(gw) gw.Winkel_typ = typ And gw.Winkel_bg = baugroesse And gw.Winkel_iw = iW And gw.winkel_stufentyp = stufentyp)
    End Function

    Public Function GetGetriebeDetails() As GetriebeDetails
        Return _getriebeDetails.Value
    End Function

    Public Function GetGetriebeVerzahnungen() As GetriebeVerzahnung()
        Return _getriebeVerzahnungen.Value
    End Function

    Public Function GetGetriebeStrukturen() As Dictionary(Of GetriebeStrukturKey, GetriebeStruktur)
        Return _getriebeStrukturen.Value
    End Function

    Public Function GetGetriebeSpannsysteme() As GetriebeSpannsystem()
        Return _getriebeSpannsysteme.Value
    End Function

    Public Function GetGetriebeKenndaten() As GetriebeKenndaten()
        Return _getriebeKenndaten.Value
    End Function

    Public Function GetGetriebeWoehler() As GetriebeWoehler()
        Return _getriebeWoehler.Value
    End Function

    ''' <summary>
    ''' Builds a new dictionary on every call. Only Applikation.RitzelZahnstange has an entry,
    ''' listing the string forms of shaft options M and K.
    ''' </summary>
    Public Function GetExklusiveGetriebeBaureihePrioRegeln() As Dictionary(Of Applikation, String())
        Dim res As New Dictionary(Of Applikation, String())
        res.Add(Applikation.RitzelZahnstange,
            {
                GetriebeAbtriebswelleExtensions.ToStringFast(GetriebeAbtriebswelle.M),
                                       GetriebeAbtriebswelleExtensions.ToStringFast(GetriebeAbtriebswelle.K)
        })
        Return res
    End Function
#End Region

#Region "init database data"
    ''' <summary>
    ''' Dapper maps each selected column onto the entity property of the same name. The same pattern
    ''' holds for the other plain table loaders below.
    ''' </summary>
    Private Function InitGetriebeAbtriebKerbenFKM() As List(Of Getriebe_Abtrieb_Kerben_FKM)
        Return _dataFactoryNorrovio.Connection.Query(Of Getriebe_Abtrieb_Kerben_FKM)("SELECT * FROM Getriebe_Abtrieb_Kerben_FKM").ToList
    End Function

    Private Function InitGetriebeAbtriebKerbenDIN() As List(Of Getriebe_Abtrieb_Kerben_DIN)
        Return _dataFactoryNorrovio.Connection.Query(Of Getriebe_Abtrieb_Kerben_DIN)("SELECT * FROM Getriebe_Abtrieb_Kerben_DIN").ToList
    End Function

    Private Function InitGetriebeAbtrieb() As List(Of GetriebeAbtrieb)
        ' The ORDER BY fixes which row FirstOrDefault in GetGetriebeAbtrieb returns when several
        ' rows share the same key fields.
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeAbtrieb)(
            "SELECT * FROM Getriebe_Abtrieb
							 ORDER BY abtrieb_typ, abtrieb_bg, abtrieb_op_abf, abtrieb_op_abw, abtrieb_stufentyp;").ToList
    End Function

    Private Function InitGetriebeSchmierstoffe() As List(Of GetriebeSchmierstoff)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeSchmierstoff)("SELECT * FROM Getriebe_Schmierstoff").ToList
    End Function

    Private Function InitGetriebeTieftemperaturen() As List(Of GetriebeTieftemperatur)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeTieftemperatur)("SELECT * FROM Getriebe_Tieftemperatur").ToList
    End Function

    Private Function InitGetriebeVerlustparameter() As List(Of GetriebeVerlustparameter)
        ' The dependent lookup is reset before the reload, so the next lookup access regroups
        ' these new rows instead of keeping the old grouping.
        _getriebeVerlustparameterSerieBaugroesseLookup.Reset()
        ' The aliases map database columns onto property names: Baureihe becomes Serie and
        ' Temperatur becomes T. The sort order fixes the order of rows inside each lookup group.
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeVerlustparameter)("SELECT Baureihe As Serie, Baugroesse, Uebersetzung, Schmierung, D30, Temperatur As T, A, B, C, D, E, F FROM Getriebe_Verlustparameter ORDER BY Baureihe, Baugroesse, Schmierung, Uebersetzung, D30, Temperatur").ToList
    End Function

    Private Function InitGetriebeLeitwerte() As List(Of GetriebeLeitwert)
        _getriebeLeitwerteSerieBaugroesseLookup.Reset()
        ' The aliases rename Baureihe to Serie and q_Katalog to q_Katalogmodell. The query has no
        ' ORDER BY, so rows keep the database's order.
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeLeitwert)("SELECT Baureihe As Serie, Baugroesse, Uebersetzung, q_Katalog As q_Katalogmodell FROM Getriebe_Leitwerte").ToList
    End Function

    Private Function InitGetriebeWerkstoffe() As List(Of GetriebeWerkstoff)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeWerkstoff)("SELECT * FROM Getriebe_Werkstoff").ToList
    End Function

    Private Function InitGetriebeLager() As Dictionary(Of String, GetriebeLager)
        ' Loading fails with an exception when two bearings share a name or a name is Nothing.
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeLager)("SELECT * FROM Getriebe_Lager").ToDictionary(Function(l) l.Lager_name)
    End Function
    Private Function InitGetriebePlaneten() As List(Of GetriebePlanet)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebePlanet)("SELECT * FROM Getriebe_Planet").ToList
    End Function
    Private Function InitGetriebeMotorritzel() As List(Of GetriebeMotorritzel)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeMotorritzel)("SELECT * FROM Getriebe_Motorritzel").ToList
    End Function
    Private Function InitGetriebePlanetentraeger() As List(Of GetriebePlanetentraeger)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebePlanetentraeger)("SELECT * FROM Getriebe_Planetentraeger").ToList
    End Function
    Private Function InitGetriebeWinkelEconomy() As List(Of GetriebeWinkelEconomy)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeWinkelEconomy)("SELECT * FROM Getriebe_Winkel_Economy").ToList
    End Function

    Private Function InitGetriebeWinkelPrecision() As List(Of GetriebeWinkelPrecision)
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeWinkelPrecision)("SELECT * FROM Getriebe_Winkel_Precision").ToList
    End Function
    Private Function InitGetriebe() As ReadOnlyCollection(Of Getriebe)
        ' Resets the caches that are derived from the gearbox list, so they are rebuilt from the
        ' rows read here.
        _getriebeDetails.Reset()
        _getriebeBaureihen.Reset()
        _norrovioGetriebe.Reset()
        ' The join supplies Getriebetyp from the series table, and Benutzer is fixed at 0. Only
        ' gearboxes that have a series row and an allowed code are returned.
        Dim sql = $"SELECT Getriebe.*,
							   Getriebe_Baureihen.Getriebetyp_PF AS Getriebetyp,
							   0 AS Benutzer
						FROM Getriebe
						INNER JOIN Getriebe_Baureihen ON Getriebe_Baureihen.Serie = Getriebe.Serie
						{GetGültigeGetriebekennungenWhereBedingung()};"

        ' Each gearbox gets a new result object for its computed torque before the list is frozen
        ' as read-only.
        Return _dataFactoryNorrovio.Connection.Query(Of Getriebe)(sql).Select(Function(g)
                                                                             g.DrehmomentGetriebeErgebnis = New BerechnetesDrehmomentGetriebeErgebnis
                                                                             Return g
                                                                         End Function).ToList.AsReadOnly
    End Function

    Private Function GetGetriebeMitGeraeuschUebersetzung(getriebe As Getriebe, language As Nova.Web.Language.V2.Language) As String
        ' A gearbox without a noise code gets an empty string. Otherwise its code is looked up in
        ' the noise text mapping for the given language.
        If getriebe.GeraeuschKuerzel IsNot Nothing Then
            Return MotorGetriebeHelper.GetGeraeuschTextMapping(language).Item(getriebe.GeraeuschKuerzel)
        Else
            Return String.Empty
        End If
    End Function
    Private Function GetGültigeGetriebekennungenWhereBedingung() As String
        ' Builds the clause from the allowed codes, for example {"A", "V"} becomes "WHERE
        ' Getriebe.Kennung = 'A' OR Getriebe.Kennung = 'V'". The first code is read by index, so
        ' at least one code is needed, and every branch below returns one or more.
        Const format = "WHERE Getriebe.Kennung = '{0}'"
        Dim getriebeKennungen = GetGültigeGetriebekennungen()
        Dim result As String = String.Format(format, getriebeKennungen(0))
        For i = 1 To getriebeKennungen.Length - 1
            result += String.Format(" OR Getriebe.Kennung = '{0}'", getriebeKennungen(i))
        Next
        Return result
    End Function

    Private Function GetGültigeGetriebekennungen() As String()
        ' The set of codes grows with the user version: a customer gets A, a representative gets A
        ' and V, and internal use adds I, plus S in expert mode. Any other version throws.
        Select Case _benutzerversion.Benutzerversion
            Case Benutzerversion.Kunde
                Return {"A"}
            Case Benutzerversion.Vertreter
                Return {"A", "V"}
            Case Benutzerversion.InternerEinsatz
                If _benutzerversion.Expertenmodus Then
                    Return {"A", "V", "I", "S"}
                Else
                    Return {"A", "V", "I"}
                End If
            Case Else
                Throw New UnhandledEnumValueException(_benutzerversion.Benutzerversion)
        End Select

    End Function

    Public Function InitGetriebeOptionMotorwellenRegel() As ILookup(Of Double, String)
        ' Only the dw and OP_Spa columns are read. Each diameter is grouped with every clamping
        ' option listed for it.
        Return DataFactory.Connection.Query(Of MotorwellenDurchmesser)("SELECT dw, OP_Spa FROM MotorwellenDurchmesser").ToLookup(Function(regel) regel.Dw, Function(regel) regel.OP_Spa)
    End Function

    Private Function GetMotorwellenDurchmesser() As List(Of MotorwellenDurchmesser)
        Return DataFactory.Connection.Query(Of MotorwellenDurchmesser)("SELECT * FROM MotorwellenDurchmesser").ToList
    End Function

    Public Function InitGetriebeOptionBaureihePrioRegel() As IDictionary(Of String, String())
        ' A duplicate Serie makes ToDictionary fail. Each PrioRegel string becomes an array of its
        ' semicolon-separated parts.
        Return DataFactory.Connection.Query(Of GetriebeBaureihe)("SELECT Serie, PrioRegel FROM Getriebe_Baureihen").ToDictionary(Function(getriebeBaureihe) getriebeBaureihe.Serie, Function(getriebeBaureihe) GetGetriebePrioritäten(getriebeBaureihe.PrioRegel).ToArray)
    End Function

    Private Iterator Function GetGetriebePrioritäten(prioRegel As String) As IEnumerable(Of String)
        ' Split keeps empty parts, so "A;;B" yields "A", "", "B" and an empty string yields one
        ' empty element. Being an iterator, this only runs when ToArray enumerates it.
        For Each element In prioRegel.Split(CChar(";"))
            Yield element
        Next
    End Function

    Public Function InitGetriebeOptionPrioRegel() As IDictionary(Of String, String())
        ' Works like the series rules, but keyed by Feldname from the options table. A duplicate
        ' field name makes the load fail.
        Return DataFactory.Connection.Query(Of GetriebeOption)("SELECT Feldname, PrioRegel FROM Getriebe_Optionen").ToDictionary(Function(getriebeOption) getriebeOption.Feldname, Function(getriebeOption) GetGetriebePrioritäten(getriebeOption.PrioRegel).ToArray)
    End Function

    Private Function InitGetriebeBaureihen() As List(Of GetriebeBaureihe)

        ' Reads the filtered gearbox list, loading it first if needed, so that only series with at
        ' least one allowed gearbox are kept.
        Dim baureihen = _getriebe.Value.Select(Function(g) g.Serie).Distinct.ToArray
        Dim sql = "SELECT * FROM Getriebe_Baureihen"

        ' Every series row is read, and the filtering happens in memory against the distinct
        ' series names.
        Return _dataFactoryNorrovio.Connection.Query(Of GetriebeBaureihe)(sql).ToList _
                                       .Where(Function(b) baureihen.Contains(b.Serie)).ToList

    End Function
    Private Function InitGetriebeVerlustleistungenSerieBaugroesseLookup() As ILookup(Of Regelstrecke.Getriebe.GetriebeUmgebungsKey, GetriebeVerlustparameter)
        ' Rows with the same five key fields fall into one group in source order. Because of the
        ' query's sort, that means each group is ordered by temperature.
        Return _getriebeVerlustparameter.Value.ToLookup(Function(getriebeVerlustleistung) _
        New Regelstrecke.Getriebe.GetriebeUmgebungsKey(getriebeVerlustleistung.Serie, getriebeVerlustleistung.Baugroesse, getriebeVerlustleistung.D30, getriebeVerlustleistung.Uebersetzung, getriebeVerlustleistung.Schmierung))
    End Function

    Private Function InitGetriebeLeitwertSerieBaugroesseLookup() As ILookup(Of Regelstrecke.Getriebe.GetriebeLeitwerteKey, GetriebeLeitwert)
        ' Groups by series, size and ratio. Group order follows the unsorted query result.
        Return _getriebeLeitwerte.Value.ToLookup(Function(getriebeLeitwerte) _
        New Regelstrecke.Getriebe.GetriebeLeitwerteKey(getriebeLeitwerte.Serie, getriebeLeitwerte.Baugroesse, getriebeLeitwerte.Uebersetzung))
    End Function

    ''' <summary>
    ''' Returns a separate list that holds the entries of _getriebe, so the list object itself is
    ''' not shared with _getriebe.
    ''' </summary>
    Public Function InitNORROVIOGetriebe() As ReadOnlyCollection(Of Getriebe)
        Dim result As New List(Of Getriebe)
        result.AddRange(_getriebe.Value)
        Return result.AsReadOnly
    End Function

#End Region

#Region "initDropdownDataSources"
    Private Function InitGetriebeDetails() As GetriebeDetails
        ' Summarises the filtered gearbox list.
        Return New GetriebeDetails(_getriebe.Value)
    End Function
    Private Function InitGetriebeDetailsMitSondergetriebe() As GetriebeDetails
        ' Summarises the copied list from _norrovioGetriebe instead.
        Return New GetriebeDetails(_norrovioGetriebe.Value)
    End Function
#End Region

#Region "QueryBuilderTabledsOnly"
    Private Function InitGetriebeKenndaten() As GetriebeKenndaten()
        ' The SqlKata query names only the table, so all of its columns are selected without a
        ' filter. The data factory runs it.
        Dim query = New Query("Getriebe_Kenndaten")
        Return _dataFactoryNorrovio.Query(Of GetriebeKenndaten)(query).ToArray
    End Function
    Private Function InitGetriebeSpannsystem() As GetriebeSpannsystem()
        Dim query = New Query("Getriebe_Spannsystem")
        Return _dataFactoryNorrovio.Query(Of GetriebeSpannsystem)(query).ToArray
    End Function
    Private Function InitGetriebeStruktur() As Dictionary(Of GetriebeStrukturKey, GetriebeStruktur)
        Dim query = New Query("Getriebe_Struktur")
        ' Keys each structure row by series, size, ratio and stage count. Loading fails if two
        ' rows produce the same key.
        Return _dataFactoryNorrovio.Query(Of GetriebeStruktur)(query).ToDictionary(Function(g) New GetriebeStrukturKey(g.Baureihe, g.Baugroesse, g.Uebersetzung, g.AnzStufen))
    End Function
    Private Function InitGetriebeVerzahnung() As GetriebeVerzahnung()
        Dim query = New Query("Getriebe_Verzahnung")
        Return _dataFactoryNorrovio.Query(Of GetriebeVerzahnung)(query).ToArray
    End Function
    Private Function InitGetriebeWoehler() As GetriebeWoehler()
        Dim query = New Query("Getriebe_Woehler")
        Return _dataFactoryNorrovio.Query(Of GetriebeWoehler)(query).ToArray
    End Function

#End Region
#Region "classGetriebeDetails"
    ''' <summary>
    ''' Condenses a gearbox list into distinct series, shaft variants, gearbox types and protection
    ''' classes, plus minimum and maximum backlash and ratio.
    ''' </summary>
    Public Class GetriebeDetails
        ''' <summary>
        ''' Widens the range so that it includes wert. This relies on the caller having seeded min
        ''' and max.
        ''' </summary>
        Private Shared Sub MinMaxAktualisieren(wert As Double, ByRef min As Double, ByRef max As Double)
            If wert < min Then min = wert
            If wert > max Then max = wert
        End Sub
        Public Sub New(getriebeListe As IEnumerable(Of Getriebe))
            Dim baureihen As New HashSet(Of String)
            Dim abtriebswellenAusführungen As New HashSet(Of GetriebeAbtriebswelle)
            Dim getriebetypen As New HashSet(Of Getriebetyp)
            Dim verdrehspielMin, verdrehspielMax, übersetzungMin, übersetzungMax As Double
            ' For a non-empty list the minimums start at Double.MaxValue, so the first value
            ' replaces them, while the maximums start at 0. For ratios 3, 10 and 5, the minimum
            ' goes MaxValue→3 and the maximum goes 0→3→10. For an empty list all four stay 0.
            If getriebeListe.Any() Then verdrehspielMin = Double.MaxValue : übersetzungMin = Double.MaxValue
            Dim schutzarten As New HashSet(Of GetriebeSchutzart)
            For Each g In getriebeListe
                baureihen.Add(g.Serie)
                abtriebswellenAusführungen.Add(g.OP_AbW)
                getriebetypen.Add(g.Getriebetyp)
                MinMaxAktualisieren(g.Verdrehspiel, verdrehspielMin, verdrehspielMax)
                MinMaxAktualisieren(g.Uebersetzung, übersetzungMin, übersetzungMax)
                schutzarten.Add(g.Schutzart)
            Next
            ' The arrays follow the HashSet enumeration order and are not sorted.
            _Serien = baureihen.ToArray
            _AbtriebswellenAusfuehrungen = abtriebswellenAusführungen.ToArray
            _Typen = getriebetypen.ToArray
            _VerdrehspielMin = verdrehspielMin
            _VerdrehspielMax = verdrehspielMax
            _UebersetzungenMin = übersetzungMin
            _UebersetzungenMax = übersetzungMax
            _Schutzarten = schutzarten.ToArray
        End Sub

        ''' <summary>
        ''' Stores the given arrays as they are, without copying them or checking that the minimums
        ''' do not exceed the maximums.
        ''' </summary>
        Public Sub New(baureihen As String(), abtriebswellenAusführungen As GetriebeAbtriebswelle(), getriebetypen As Getriebetyp(), verdrehspielMin As Double, verdrehspielMax As Double, übersetzungMin As Double, übersetzungMax As Double, schutzarten As GetriebeSchutzart())

            _Serien = baureihen
            _AbtriebswellenAusfuehrungen = abtriebswellenAusführungen
            _Typen = getriebetypen
            _VerdrehspielMin = verdrehspielMin
            _VerdrehspielMax = verdrehspielMax
            _UebersetzungenMin = übersetzungMin
            _UebersetzungenMax = übersetzungMax
            _Schutzarten = schutzarten
        End Sub
        Public ReadOnly Property Serien As String()

        Public ReadOnly Property AbtriebswellenAusfuehrungen As GetriebeAbtriebswelle()

        Public ReadOnly Property Typen As Getriebetyp()

        Public ReadOnly Property VerdrehspielMin As Double

        Public ReadOnly Property VerdrehspielMax As Double

        Public ReadOnly Property UebersetzungenMin As Double

        Public ReadOnly Property UebersetzungenMax As Double
        Public ReadOnly Property Schutzarten As GetriebeSchutzart()
    End Class
#End Region
End Class
End Namespace
