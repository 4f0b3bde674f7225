' Wraps the parameters of one measuring point as display-ready Messung records and holds the chart
' settings for its curves. Messuhr builds one Messung per Messparameter value at construction.
' Each one gets a Maß for unit handling, a language code and an HTML subscript symbol that embeds
' the Messpunkt. Messuhr also converts its two speed values on demand through the unit system.
' Messuhr0 does the same for the cycle data of the point outside the load, with speed and
' acceleration units chosen by the motion type. MessuhrChartSettings keeps six 1-based curve slots
' of enable flag, profile and line width, and CopyTo pushes them into another instance.
Imports System.Drawing

Namespace Regelstrecke.Messuhren
    ''' <summary>
    ''' Every field is ReadOnly and assigned only in New, so changed parameters need a new Messuhr;
    ''' the properties hand out the stored Messung objects themselves.
    ''' </summary>
    Public Class Messuhr
        ''' <summary>
        ''' Drives both the subscript text of every symbol and the choice of the clock-position
        ''' language code at the end of the constructor.
        ''' </summary>
        Private ReadOnly _messuhrIndex As Messpunkt
        Private ReadOnly _j As Messung
        Private ReadOnly _i As Messung
        Private ReadOnly _nmax As Messung
        Private ReadOnly _nm As Messung
        Private ReadOnly _tmax As Messung
        Private ReadOnly _tm1 As Messung
        Private ReadOnly _tm2 As Messung
        Private ReadOnly _tm7 As Messung
        Private ReadOnly _lambda As Messung
        Private ReadOnly _pmax As Messung
        Private ReadOnly _pm1 As Messung

        Private ReadOnly _onBildName As String
        Private ReadOnly _offBildName As String
        Private ReadOnly _uhrPlatzSprachcode As String


#Region "Alle Konstruktoren"

        ''' <summary>
        ''' Copies each value of messParameter into its own Messung. The Kurzzeichen strings join
        ''' the Messpunkt with &amp;, which in Visual Basic inserts the enum's numeric value, so for
        ''' a point whose value is 2 the maximum speed reads "n&lt;sub&gt; M2,max&lt;/sub&gt;".
        ''' Entries with a physical Maß share one Einheit literal, while the two Anzahl entries here
        ''' get an empty one.
        ''' </summary>
        Public Sub New(ByVal messuhrIndex As Messpunkt, ByVal messParameter As Messparameter)

            _messuhrIndex = messuhrIndex

            _J = New Messung
            _J.Wert = messParameter.J
            _J.MassID = Einheiten.Maß.Trägheit
            _J.SprachCode = "norrovio_lblMassentraegheit"
            _J.Kurzzeichen = "J<sub>M" & _messuhrIndex & ",max</sub>"
            _J.Einheit = "-dyn-"

            _I = New Messung
            _I.MassID = Einheiten.Maß.Anzahl
            _I.Wert = messParameter.I
            _I.SprachCode = "Regelstrecke_GetriebeÜbersetzung"
            _I.Kurzzeichen = "i<sub> M" & _messuhrIndex & "</sub>"
            _I.Einheit = ""

            ' Nmax and Nm must keep Maß.Drehzahl, because the two InUmdrehungenProMinute
            ' properties pass Drehzahl as the target Maß when converting them.
            _Nmax = New Messung
            _Nmax.MassID = Einheiten.Maß.Drehzahl
            _Nmax.Wert = messParameter.Nmax
            _Nmax.SprachCode = "NORROVIO_Messuhr_MaxDrehzahl"
            _Nmax.Kurzzeichen = "n<sub> M" & _messuhrIndex & ",max</sub>"
            _Nmax.Einheit = "-dyn-"


            _Nm = New Messung
            _Nm.Wert = messParameter.Nm
            _Nm.MassID = Einheiten.Maß.Drehzahl
            _Nm.SprachCode = "NORROVIO_Messuhr_MittlereDrehzahl"
            _Nm.Kurzzeichen = "n<sub> M" & _messuhrIndex & ",m</sub>"
            _Nm.Einheit = "-dyn-"

            _Tmax = New Messung
            _Tmax.Wert = messParameter.Tmax
            _Tmax.MassID = Einheiten.Maß.Drehmoment
            _Tmax.SprachCode = "NORROVIO_Getriebe_T2max"
            _Tmax.Kurzzeichen = "T<sub>M" & _messuhrIndex & ",max</sub>"
            _Tmax.Einheit = "-dyn-"


            _Tm1 = New Messung
            _Tm1.Wert = messParameter.Tm1
            _Tm1.MassID = Einheiten.Maß.Drehmoment
            _Tm1.SprachCode = "NORROVIO_Druck_MittleresDrehmoment1"
            _Tm1.Kurzzeichen = "T<sub>M" & _messuhrIndex & ",m1</sub>"
            _Tm1.Einheit = "-dyn-"

            _Tm2 = New Messung
            _Tm2.Wert = messParameter.Tm2
            _Tm2.MassID = Einheiten.Maß.Drehmoment
            _Tm2.SprachCode = "NORROVIO_Druck_MittleresDrehmoment2"
            _Tm2.Kurzzeichen = "T<sub>M" & _messuhrIndex & ",m2</sub>"
            _Tm2.Einheit = "-dyn-"

            _Tm7 = New Messung
            _Tm7.Wert = messParameter.Tm7
            _Tm7.MassID = Einheiten.Maß.Drehmoment
            _Tm7.SprachCode = "NORROVIO_Druck_MittleresDrehmoment7"
            _Tm7.Kurzzeichen = "T<sub>M" & _messuhrIndex & ",m7</sub>"
            _Tm7.Einheit = "-dyn-"

            _Lambda = New Messung
            _Lambda.Wert = messParameter.Lambda
            _Lambda.MassID = Einheiten.Maß.Anzahl
            _Lambda.SprachCode = "norrovio_Lamda1"
            _Lambda.Kurzzeichen = "λ<sub>M" & _messuhrIndex & ",max</sub>"
            _Lambda.Einheit = ""

            _Pmax = New Messung
            _Pmax.Wert = messParameter.Pmax
            _Pmax.MassID = Einheiten.Maß.Leistung
            _Pmax.SprachCode = "NORROVIO_Druck_MaxPower"
            _Pmax.Kurzzeichen = "P<sub>M" & _messuhrIndex & ",max</sub>"
            _Pmax.Einheit = "-dyn-"

            _Pm1 = New Messung
            _Pm1.Wert = messParameter.Pm1
            _Pm1.MassID = Einheiten.Maß.Leistung
            _Pm1.SprachCode = "NORROVIO_Druck_m1Power"
            _Pm1.Kurzzeichen = "P<sub>M" & _messuhrIndex & ",m1</sub>"
            _Pm1.Einheit = "-dyn-"

            ' Every Messuhr uses the same on/off image pair whatever its point; Messuhr0 sets its
            ' own pair.
            _onBildName = "Digitaluhr5_On"
            _offBildName = "Digitaluhr5_Off"

            ' Maps each of the four named points to its own language code; any other Messpunkt
            ' value, AußerhalbDerLast included, falls through to Case Else.
            Select Case _messuhrIndex
                Case Messpunkt.VorDerLast
                    _uhrPlatzSprachcode = "Regelstrecke_Applikation_Rotativ"
                Case Messpunkt.GetriebeAbtrieb
                    _uhrPlatzSprachcode = "norrovio_BezMessUhr2"
                Case Messpunkt.GetriebeAntrieb
                    _uhrPlatzSprachcode = "norrovio_BezMessUhr3"
                Case Messpunkt.NachDemMotor
                    _uhrPlatzSprachcode = "Regelstrecke_Motor_J"
                Case Else
                    _uhrPlatzSprachcode = "Regelstrecke_Motor"
            End Select
        End Sub

#End Region


        Public ReadOnly Property MessuhrIndex As Messpunkt
            Get
                Return _messuhrIndex
            End Get
        End Property


        Public ReadOnly Property J As Messung
            Get
                Return _j
            End Get
        End Property


        Public ReadOnly Property I As Messung
            Get
                Return _i
            End Get
        End Property


        Public ReadOnly Property Nmax As Messung
            Get
                Return _nmax
            End Get
        End Property


        ''' <summary>
        ''' Computed afresh on every read; nothing is cached, so each access goes through the unit
        ''' system and the repository.
        ''' </summary>
        Public ReadOnly Property NmaxInUmdrehungenProMinute As Double
            Get
                Dim EinheitsLessWert As Double

                'Umrechnung in die technische Zwischeneinheit
                EinheitsLessWert = _Nmax.Wert
                ' Treats the stored Wert as already being in the calculation unit of its Maß and
                ' wraps it as a TechnischerWert in that unit. The unit system then converts it to
                ' the unit fetched from the EinheitRepository by the fixed keys 16 and 5, and only
                ' the numeric part is returned. A Wert stored in any other unit would come out
                ' scaled by the wrong factor.
                Dim kalkEinheit As Entities.Einheit = Einheiten.Einheitensystem.Instance.GetKalkEinheit(_Nmax.MassID)
                Dim wert As New Einheiten.TechnischerWert(EinheitsLessWert, kalkEinheit, _Nmax.MassID)
                'Jetzt muss noch in die richtigen Einheit Umgerechnet werden
                Dim gesuchteEinheit As Entities.Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 5S)
                Return Einheiten.Einheitensystem.Instance.Umrechnen(wert, gesuchteEinheit, Einheiten.Maß.Drehzahl).Wert
            End Get
        End Property


        Public ReadOnly Property Nm As Messung
            Get
                Return _nm
            End Get
        End Property


        ''' <summary>
        ''' Same conversion as NmaxInUmdrehungenProMinute, applied to Nm; the two bodies are
        ''' duplicated, so a change to one must be mirrored in the other.
        ''' </summary>
        Public ReadOnly Property NmInUmdrehungenProMinute As Double
            Get
                Dim EinheitsLessWert As Double

                'Umrechnung in die technische Zwischeneinheit
                EinheitsLessWert = _Nm.Wert
                Dim kalkEinheit As Entities.Einheit = Einheiten.Einheitensystem.Instance.GetKalkEinheit(_Nm.MassID)
                Dim wert As New Einheiten.TechnischerWert(EinheitsLessWert, kalkEinheit, _Nm.MassID)
                'Jetzt muss noch in die richtigen Einheit Umgerechnet werden
                Dim gesuchteEinheit As Entities.Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 5S)
                Return Einheiten.Einheitensystem.Instance.Umrechnen(wert, gesuchteEinheit, Einheiten.Maß.Drehzahl).Wert
            End Get
        End Property


        Public ReadOnly Property Tmax As Messung
            Get
                Return _tmax
            End Get
        End Property


        Public ReadOnly Property Tm1 As Messung
            Get
                Return _tm1
            End Get
        End Property


        Public ReadOnly Property Tm2 As Messung
            Get
                Return _tm2
            End Get
        End Property


        Public ReadOnly Property Tm7 As Messung
            Get
                Return _tm7
            End Get
        End Property


        Public ReadOnly Property Lambda As Messung
            Get
                Return _lambda
            End Get
        End Property


        Public ReadOnly Property Pmax As Messung
            Get
                Return _pmax
            End Get
        End Property


        Public ReadOnly Property Pm1 As Messung
            Get
                Return _pm1
            End Get
        End Property

        Public ReadOnly Property OnBildName As String
            Get
                Return _onBildName
            End Get
        End Property


        Public ReadOnly Property OffBildName As String
            Get
                Return _offBildName
            End Get
        End Property


        Public ReadOnly Property UhrPlatzSprachcode As String
            Get
                Return _uhrPlatzSprachcode
            End Get
        End Property


        ''' <summary>
        ''' Default indexed property, so an instance can be read as m("Messuhr", "Motor"). It joins
        ''' the two caller strings around the numeric Messpunkt value, giving "Messuhr 3: Motor" for
        ''' a point whose value is 3.
        ''' </summary>
        Default Public ReadOnly Property MessungsPlatz(ByVal messuhr As String, ByVal messuhrUhrplatz As String) As String
            Get
                Return messuhr & " " & _messuhrIndex & ": " & messuhrUhrplatz
            End Get
        End Property

    End Class  ' Messuhr

    ''' <summary>
    ''' Counterpart of Messuhr for the point outside the load. Its Messpunkt is fixed in the
    ''' constructor rather than passed in, and it has no conversion properties.
    ''' </summary>
    Public Class Messuhr0
        Private ReadOnly _messuhrIndex As Messpunkt
        Private ReadOnly _tcyc As Messung
        Private ReadOnly _ed As Messung
        Private ReadOnly _nz As Messung
        Private ReadOnly _vMax As Messung
        Private ReadOnly _amax As Messung
        Private ReadOnly _onBildName As String
        Private ReadOnly _offBildName As String
        Private ReadOnly _uhrPlatzSprachcode As String

        ''' <summary>
        ''' Shared factory for a feed-force Messung with a fixed symbol and unit text. A new object
        ''' is built on each call, the given value is taken as is, and the result is not stored in
        ''' any instance.
        ''' </summary>
        Public Shared Function GetRitzelMessuhr0d0(wert As Double) As Messung
            Return New Messung With {
                .Wert = wert,
                 .MassID = Einheiten.Maß.Kraft,
                  .SprachCode = "Vorschubkraft",
                  .Kurzzeichen = "Fv_max<sub>M0</sub>",
                  .Einheit = "[N]"
              }
        End Function

        Public Sub New(ByVal messParameter0 As Messparameter0, ByVal bewegungstyp As Last.Einstellungen.BewegungsTyp)


            ' Fixed here so that every symbol built below carries the numeric value of
            ' AußerhalbDerLast in its subscript.
            _messuhrIndex = Messpunkt.AußerhalbDerLast

            ' The manager is used only to pick the Maß of vMax and amax, so the same parameter
            ' numbers are treated as different quantities depending on bewegungstyp.
            Dim bwt As New Last.BewegungstypManager(bewegungstyp)

            _tcyc = New Messung
            _tcyc.Wert = messParameter0.Tcyc
            _tcyc.MassID = Einheiten.Maß.Zeit
            _tcyc.SprachCode = "NORROVIO_Druck_Zykluszeit"
            _tcyc.Kurzzeichen = "t<sub>cyc M" & _messuhrIndex & "</sub>"
            _tcyc.Einheit = "-dyn-"

            ' ED and N_Z carry Maß.Anzahl like dimensionless values but get fixed unit text in
            ' Einheit, unlike the Anzahl entries in Messuhr, which have an empty one.
            _ed = New Messung
            _ed.Wert = messParameter0.Ed
            _ed.MassID = Einheiten.Maß.Anzahl
            _ed.SprachCode = "NORROVIO_Druck_Einschaltdauer"
            _ed.Kurzzeichen = "ED<sub>M" & _messuhrIndex & "</sub>"
            _ed.Einheit = "[%]"

            _nz = New Messung
            _nz.Wert = messParameter0.Nz
            _nz.MassID = Einheiten.Maß.Anzahl
            _nz.SprachCode = "norrovio_ZyklenanzahlProStd"
            _nz.Kurzzeichen = "N<sub>Z M" & _messuhrIndex & "</sub>"
            _nz.Einheit = "[1/h]"


            _vMax = New Messung
            _vMax.Wert = messParameter0.Vmax
            ' Only the Maß follows the motion type; the Kurzzeichen and language code below are
            ' the same for every bewegungstyp.
            _vMax.MassID = bwt.GetMaßIDGeschwindigkeit()
            _vMax.SprachCode = "norrovio_maxGeschw"
            _vMax.Kurzzeichen = "n<sub> M" & _messuhrIndex & ",max</sub>"
            _vMax.Einheit = "-dyn-"

            _amax = New Messung
            _amax.Wert = messParameter0.Amax
            _amax.MassID = bwt.GetMaßIDBeschleunigung()
            _amax.SprachCode = "norrovio_maxBeschl"
            _amax.Kurzzeichen = "α<sub> M" & _messuhrIndex & ",max</sub>"
            _amax.Einheit = "-dyn-"

            _onBildName = "Digitaluhr0_On"
            _offBildName = "Digitaluhr0_Off"

            _uhrPlatzSprachcode = "Regelstrecke_Applikation"
        End Sub

        Public ReadOnly Property MessuhrIndex As Messpunkt
            Get
                Return _messuhrIndex
            End Get
        End Property


        Public ReadOnly Property Tcyc As Messung
            Get
                Return _tcyc
            End Get
        End Property


        Public ReadOnly Property Ed As Messung
            Get
                Return _ed
            End Get
        End Property


        Public ReadOnly Property Nz As Messung
            Get
                Return _nz
            End Get
        End Property


        Public ReadOnly Property Vmax As Messung
            Get
                Return _vMax
            End Get
        End Property


        Public ReadOnly Property Amax As Messung
            Get
                Return _amax
            End Get
        End Property


        Public ReadOnly Property OnBildName As String
            Get
                Return _onBildName
            End Get
        End Property


        Public ReadOnly Property OffBildName As String
            Get
                Return _offBildName
            End Get
        End Property


        Public ReadOnly Property UhrPlatzSprachcode As String
            Get
                Return _uhrPlatzSprachcode
            End Get
        End Property


    End Class  ' Messuhr0

    ''' <summary>
    ''' Keeps per-curve chart settings in slots 1 to 6 of three parallel arrays of seven elements;
    ''' index 0 is allocated but neither constructor nor CopyTo writes it.
    ''' </summary>
    Public Class MessuhrChartSettings


        ''' <summary>
        ''' Profile list kept apart from the six slot arrays; CopyTo hands the same list object on
        ''' to the target.
        ''' </summary>
        Private malProfileListe As New List(Of KurvenProfilType)
        Private mstrSprachcode As String

        ''' <summary>
        ''' Starts at one diagram; the setter accepts any value without checking it.
        ''' </summary>
        Private mDiagrammCount As Integer = 1
        ''' <summary>
        ''' Filter text for the curve selection, stored as given and exposed through KurvenFilter;
        ''' nothing in this class reads or checks it.
        ''' </summary>
        Private mstrKurvenWHEREFilter As String
        Private mProfilEnabled() As Boolean = New Boolean(6) {}
        Private mProfilType() As KurvenProfilType = New KurvenProfilType(6) {}
        Private mLineWidth() As Integer = New Integer(6) {}

#Region "Konstruktoren"

        ''' <summary>
        ''' Takes over the caller's arrays by reference instead of copying them, so later changes on
        ''' either side show up in both. The arrays need at least seven elements, because slots 1 to
        ''' 6 are indexed throughout. Only the profiles are reset, each slot getting a freshly built
        ''' default KurvenProfilType.
        ''' </summary>
        Public Sub New(ByVal profilEnableds() As Boolean, ByVal lineWidths() As Integer)
            mProfilEnabled = profilEnableds
            mLineWidth = lineWidths
            For i As Integer = 1 To 6
                mProfilType(i) = New KurvenProfilType(0, 0, 0, 0, Nothing, "", "", Nothing)
            Next
        End Sub

        ''' <summary>
        ''' Default state: all six curves disabled, line width 2 and a freshly built default profile
        ''' in each slot.
        ''' </summary>
        Public Sub New()

            For i As Integer = 1 To 6
                mProfilEnabled(i) = False
                mProfilType(i) = New KurvenProfilType(0, 0, 0, 0, Nothing, "", "", Nothing)
                mLineWidth(i) = 2
            Next i
        End Sub

#End Region

        Public Property KurvenFilter As String
            Get
                Return mstrKurvenWHEREFilter
            End Get
            Set
                mstrKurvenWHEREFilter = Value
            End Set
        End Property


        Public Property DiagrammCount As Integer
            Get
                Return mDiagrammCount
            End Get
            Set
                mDiagrammCount = Value
            End Set
        End Property


        Public Property Sprachcode As String
            Get
                Return mstrSprachcode
            End Get
            Set
                mstrSprachcode = Value
            End Set
        End Property


        Public Property ProfileListe As List(Of KurvenProfilType)
            Get
                Return malProfileListe
            End Get
            Set
                malProfileListe = Value
            End Set
        End Property


        ''' <summary>
        ''' Returns a new list holding the same elements in the same order, so adding or removing
        ''' items does not affect the original; the items themselves are shared if KurvenProfilType
        ''' is a reference type.
        ''' </summary>
        Public Function ProfileListeClone() As List(Of KurvenProfilType)
            Dim newProfilliste As New List(Of KurvenProfilType)
            For Each profil As KurvenProfilType In malProfileListe
                newProfilliste.Add(profil)
            Next
            Return newProfilliste
        End Function


        ''' <summary>
        ''' Returns the live array, not a copy, so writes through it change this instance.
        ''' </summary>
        Public ReadOnly Property ProfilEnabled() As Boolean()
            Get
                Return mProfilEnabled
            End Get
        End Property


        Public Property ProfilEnabled(ByVal index As Integer) As Boolean
            Get
                Return mProfilEnabled(index)
            End Get
            Set
                mProfilEnabled(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' A slot is visible only when it is enabled and its profile has a nonzero ProfilID. And
        ''' does not short-circuit, so mProfilType(index) is read even for a disabled slot and must
        ''' not be Nothing.
        ''' </summary>
        Public ReadOnly Property ProfilVisible(ByVal index As Integer) As Boolean
            Get
                Return mProfilEnabled(index) And mProfilType(index).ProfilID <> 0
            End Get
        End Property


        ''' <summary>
        ''' Live array again; replacing an element here also replaces that slot's color, since
        ''' LineColor reads Farbe from the profile.
        ''' </summary>
        Public ReadOnly Property ProfilType() As KurvenProfilType()
            Get
                Return mProfilType
            End Get
        End Property


        Public Property ProfilType(ByVal index As Integer) As KurvenProfilType
            Get
                Return mProfilType(index)
            End Get
            Set
                mProfilType(index) = Value
            End Set
        End Property

        Public ReadOnly Property LineWidth() As Integer()
            Get
                Return mLineWidth
            End Get
        End Property

        Public Property LineWidth(ByVal index As Integer) As Integer
            Get
                Return mLineWidth(index)
            End Get
            Set
                mLineWidth(index) = Value
            End Set
        End Property


        ''' <summary>
        ''' The color is stored on the profile itself, so assigning a new ProfilType(index) also
        ''' changes the color. Setting a color before a profile is assigned writes into the default
        ''' profile of that slot.
        ''' </summary>
        Public Property LineColor(ByVal index As Integer) As Color
            Get
                Return mProfilType(index).Farbe
            End Get
            Set
                mProfilType(index).Farbe = Value
            End Set
        End Property

        ''' <summary>
        ''' ByRef lets the method create the target when the caller passes Nothing and hand it back
        ''' through the same variable. Only slots 1 to 6 and the profile list are transferred;
        ''' KurvenFilter, DiagrammCount and Sprachcode keep the target's values.
        ''' </summary>
        Public Sub CopyTo(ByRef  clsChartSettings As NORROVIO.DriveControl.Regelstrecke.Messuhren.MessUhrChartSettings)
            If (clsChartSettings Is Nothing) Then
                clsChartSettings = New NORROVIO.DriveControl.Regelstrecke.Messuhren.MessUhrChartSettings
            End If

            For i As Integer = 1 To 6
                clsChartSettings.ProfilEnabled(i) = mProfilEnabled(i)
                clsChartSettings.ProfilType(i) = mProfilType(i)
                clsChartSettings.LineWidth(i) = mLineWidth(i)
                ' Runs after the profile assignment, so the target ends with this slot's color in
                ' the profile it now holds.
                clsChartSettings.LineColor(i) = mProfilType(i).Farbe
            Next

            ' Assigns the list object itself rather than a copy; after CopyTo both instances share
            ' one ProfileListe, and edits through either are seen by both. ProfileListeClone would
            ' give the target its own list.
            clsChartSettings.malProfileListe = malProfileListe

        End Sub

    End Class

End Namespace
