' Keeps two sets of output-shaft data for one gearbox: a reference set taken from the gearbox's
' GetriebeAbtrieb, and a calculation set that takes over the values edited through L3 to
' Werkstoff. Each setter stores its value and calls PruefeSonderwellenStatus. That method compares
' the edited fields with the reference set and, through SetAbtriebCalc, either writes them into
' the calculation set or resets it to a clone of the reference set. Writing them in also
' recomputes the GEF values of the two Kerben_DIN entries and the K2/K3 positions. Abtrieb hands
' out the calculation set only while Aktiv is True, and BerechneDeltaM and BerechneDeltaJ compare
' mass and inertia of the two sets.
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Rechner
Imports NORROVIO.DriveControl.Repositories
Namespace Regelstrecke.Getriebe

    Public Class SonderAbtriebswelle

        ''' <summary>
        ''' Reference data that the edited values are compared against in PruefeSonderwellenStatus;
        ''' it is also the base for the K2/K3 shift in BerechneKarbPositionen and for the reset in
        ''' SetAbtriebCalc.
        ''' </summary>
        Private ReadOnly _abtriebDB As Entities.GetriebeAbtrieb
        ''' <summary>
        ''' Calculation data; it is filled from the edit fields only while both _aktiviert and
        ''' _istSonderwelle are True, and is otherwise replaced by a clone of _abtriebDB, so the
        ''' object behind this field can change.
        ''' </summary>
        Private _abtriebCalc As Entities.GetriebeAbtrieb
        Private ReadOnly _option As String
        ''' <summary>
        ''' Both flags start False, and after ReadDBData the edit fields equal the reference data,
        ''' so a new instance reports no Sonderwelle and Abtrieb returns _abtriebDB.
        ''' </summary>
        Private _aktiviert As Boolean
        Private _istSonderwelle As Boolean

        ''' <summary>
        ''' Edit fields behind L3 to Werkstoff; ReadDBData seeds them from _abtriebDB, and they are
        ''' compared back against it on each set.
        ''' </summary>
        Private _l3 As Double
        Private _l4 As Double
        Private _l5 As Double
        Private _l6 As Double
        Private _d3 As Double
        Private _d4 As Double
        Private _r As Double
        Private _b As Double
        Private _werkstoff As String

        ''' <summary>
        ''' Stays Nothing until SetAbtriebCalc first runs; after that it is empty, or " - OP8" when
        ''' edited values were taken over.
        ''' </summary>
        Private _optionDesc As String

        Sub New(ByVal fensaniaGetriebe As FensaniaGetriebe)
            'Parameter Option
            _option = fensaniaGetriebe.Getriebe.OP_AbW.ToStringFast

            'Abtriebswelle 
            _abtriebDB = fensaniaGetriebe.GetriebeAbtrieb.GetClone
            ' ReadDBData must run after both assignments, as it reads _abtriebDB; _abtriebCalc
            ' starts out from the same source as the reference.
            _abtriebCalc = fensaniaGetriebe.GetriebeAbtrieb.GetClone

            ReadDBData()
        End Sub

        Public ReadOnly Property Abtrieb() As Entities.GetriebeAbtrieb
            Get
                ' A caller that keeps the returned object may hold a calculation set that
                ' SetAbtriebCalc later replaces with a new clone, so read Abtrieb again after
                ' changing inputs.
                If Aktiv Then Return _abtriebCalc Else Return _abtriebDB
            End Get
        End Property

        Public Property Aktiv() As Boolean
            Get
                Return _aktiviert
            End Get
            Set(ByVal nValue As Boolean)
                ' Only a real change refreshes the calculation set. Switching on applies the
                ' current edits if they deviate; switching off resets _abtriebCalc to the
                ' reference data.
                If _aktiviert <> nValue Then
                    _aktiviert = nValue
                    SetAbtriebCalc()
                Else
                    _aktiviert = nValue
                End If
            End Set
        End Property

        Public ReadOnly Property IstSonderwelle() As Boolean
            Get
                Return _istSonderwelle
            End Get
        End Property

        ''' <summary>
        ''' True only for an active shaft that deviates from the reference data, which is the same
        ''' condition under which SetAbtriebCalc fills _abtriebCalc.
        ''' </summary>
        Public ReadOnly Property Is2Print As Boolean
            Get
                Return Me.IstSonderwelle AndAlso Me.Aktiv
            End Get
        End Property

        Public ReadOnly Property OptionDesc As String
            Get
                Return _optionDesc
            End Get
        End Property

        Private ReadOnly Property CalcDichte As Double
            Get
                Return Repositories.Repositories.Current.GetriebeRepository.GetWerkstoffDichte(_abtriebCalc.Abtrieb_material)
            End Get
        End Property

        ''' <summary>
        ''' AbtriebL3 to AbtriebWerkstoff all read the reference data and never the edited values,
        ''' so they show what the edits are compared with.
        ''' </summary>
        Public ReadOnly Property AbtriebL3() As Double
            Get
                Return _abtriebDB.Abtrieb_l3
            End Get
        End Property


        Public ReadOnly Property AbtriebL4() As Double
            Get
                Return _abtriebDB.Abtrieb_l4
            End Get
        End Property


        Public ReadOnly Property AbtriebL5() As Double
            Get
                Return _abtriebDB.abtrieb_l5
            End Get
        End Property


        Public ReadOnly Property AbtriebL6() As Double
            Get
                Return _abtriebDB.Abtrieb_l6
            End Get
        End Property


        Public ReadOnly Property D3_OP8() As Double
            Get
                Return _abtriebDB.D3_OP8
            End Get
        End Property


        Public ReadOnly Property AbtriebR() As Double
            Get
                Return _abtriebDB.R_OP8
            End Get
        End Property

        Public ReadOnly Property AbtriebWerkstoff() As String
            Get
                Return _abtriebDB.Abtrieb_material
            End Get
        End Property


        Public Property L3() As Double
            Get
                Return _l3
            End Get
            Set(ByVal value As Double)
                _l3 = value
                ' Every setter stores first and then re-checks, so the flag and the calculation
                ' set follow each single edit; setting the same value again still re-runs
                ' SetAbtriebCalc while the shaft deviates.
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property L4() As Double
            Get
                Return _l4
            End Get
            Set(ByVal value As Double)
                _l4 = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property L5() As Double
            Get
                Return _l5
            End Get
            Set(ByVal value As Double)
                _l5 = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property L6() As Double
            Get
                Return _l6
            End Get
            Set(ByVal value As Double)
                _l6 = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property D3() As Double
            Get
                Return _d3
            End Get
            Set(ByVal value As Double)
                _d3 = value
                ' While active, a D3 above 65 makes SetAbtriebCalc throw out of this setter, after
                ' the field and the flag were already updated.
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property D4() As Double
            Get
                Return _d4
            End Get
            Set(ByVal value As Double)
                _d4 = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property R() As Double
            Get
                Return _r
            End Get
            Set(ByVal value As Double)
                _r = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property B() As Double
            Get
                Return _b
            End Get
            Set(ByVal value As Double)
                _b = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public Property Werkstoff() As String
            Get
                Return _werkstoff
            End Get
            Set(ByVal value As String)
                _werkstoff = value
                PruefeSonderwellenStatus()
            End Set
        End Property

        Public ReadOnly Property OP() As String
            Get
                Return _option
            End Get
        End Property

#Region "Functions"

        ''' <summary>
        ''' Ließt die Daten aus der DB bzw. von dem Objekt Abtrieb
        ''' und pflegt die Variable ein
        ''' </summary>
        Private Sub ReadDBData()

            'Defaultwerte ermitteln
            _l3 = _abtriebDB.Abtrieb_l3
            ' Copies the reference values into the edit fields one to one; _b comes from
            ' Abtrieb_b1 and is written back to Abtrieb_b1 in SetAbtriebCalc.
            _l4 = _abtriebDB.Abtrieb_l4
            _l5 = _abtriebDB.abtrieb_l5
            _l6 = _abtriebDB.Abtrieb_l6
            _d3 = _abtriebDB.D3_OP8
            _d4 = _abtriebDB.D4_OP8
            _r = _abtriebDB.R_OP8

            'Legion ist B1 falls max. Durchmesser der Welle
            _b = _abtriebDB.Abtrieb_b1

            _werkstoff = _abtriebDB.Abtrieb_material

        End Sub

        ''' <summary>
        ''' Berechnet die Masse-Differenz zwischen Motor2Abtrieb und Motor2Abtrieb_Sonder
        ''' </summary>
        ''' <returns></returns>
        Public Function BerechneDeltaM() As Double

            ' Treats each shaft as a solid cylinder of diameter D3_OP8 and length Abtrieb_l4, both
            ' scaled by 1/1000, times the density of its own material. The result is calculation
            ' minus reference, so a heavier edited shaft gives a positive value. Example: d3 20
            ' and l4 50 become 0.02 and 0.05, giving π·0.0001·0.05 ≈ 1.571e-5 per unit density, or
            ' about 0.123 at a density of 7850.
            Dim dichteDB As Double
            Dim d3DB As Double
            Dim l4DB As Double
            Dim dichteCalc As Double
            Dim d3Calc As Double
            Dim l4Calc As Double

            'Dichte ermitteln -> Db-Abfrage tbl_werkstoff
            dichteDB = Repositories.Repositories.Current.GetriebeRepository.GetWerkstoffDichte(_abtriebDB.Abtrieb_material)

            'Abtrieb Geometrie aus DB selber ermitteln
            d3DB = _abtriebDB.D3_OP8 / 1000
            l4DB = _abtriebDB.Abtrieb_l4 / 1000

            'Dichte ermitteln -> Db-Abfrage tbl_werkstoff
            dichteCalc = Repositories.Repositories.Current.GetriebeRepository.GetWerkstoffDichte(_abtriebCalc.Abtrieb_material)

            'Abtrieb Geometrie aus DB selber ermitteln
            d3Calc = _abtriebCalc.D3_OP8 / 1000
            l4Calc = _abtriebCalc.Abtrieb_l4 / 1000

            'Masse zwischen Anpasswerte und DB Daten
            BerechneDeltaM = (Math.PI * ((d3Calc / 2) ^ 2) * l4Calc * dichteCalc) - (Math.PI * ((d3DB / 2) ^ 2) * l4DB * dichteDB)

        End Function

        ''' <summary>
        ''' Berechnet die Trägheit-Differenz zwischen Motor2Abtrieb und Motor2Abtrieb_Sonder
        ''' </summary>
        ''' <returns></returns>
        Public Function BerechneDeltaJ() As Double
            ' Rebuilds the same cylinder masses as BerechneDeltaM and applies J = ½·m·(d3/2)² to
            ' each set, returning calculation minus reference.
            Dim dichteDB As Double
            Dim d3DB As Double
            Dim l4DB As Double
            Dim dichteCalc As Double
            Dim d3Calc As Double
            Dim l4Calc As Double

            'Dichte ermitteln -> Db-Abfrage tbl_werkstoff
            dichteDB = Repositories.Repositories.Current.GetriebeRepository.GetWerkstoffDichte(_abtriebDB.Abtrieb_material)

            'Abtrieb Geometrie aus DB selber ermitteln
            d3DB = _abtriebDB.D3_OP8 / 1000
            l4DB = _abtriebDB.Abtrieb_l4 / 1000

            'Dichte ermitteln -> Db-Abfrage tbl_werkstoff
            dichteCalc = Repositories.Repositories.Current.GetriebeRepository.GetWerkstoffDichte(_abtriebCalc.Abtrieb_material)

            'Abtrieb Geometrie aus DB selber ermitteln
            d3Calc = _abtriebCalc.D3_OP8 / 1000
            l4Calc = _abtriebCalc.Abtrieb_l4 / 1000

            'Masse:
            Dim massDB As Double = Math.PI * ((d3DB / 2) ^ 2) * l4DB * dichteDB
            Dim massCalc As Double = Math.PI * ((d3Calc / 2) ^ 2) * l4Calc * dichteCalc

            'Trägheit
            Dim jDB As Double = 1 / 2 * massDB * (d3DB / 2) ^ 2
            ' Example: mass 0.123 and d3 0.02 give ½·0.123·0.0001 ≈ 6.2e-6. Since the mass already
            ' grows with d3², J grows with d3 to the fourth power for a fixed length and density.
            Dim jCalc As Double = 1 / 2 * massCalc * (d3Calc / 2) ^ 2

            'Trägheit zwischen Anpasswerte und DB Daten
            BerechneDeltaJ = jCalc - jDB
        End Function

        ''' <summary>
        ''' Prüfen ob die Welle aus Datenbank abweicht
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub PruefeSonderwellenStatus()
            ' Recomputes the flag from scratch on each call, so reverting every compared field to
            ' its reference value clears it again.
            Dim istAbweichend As Boolean = False

            'Länge
            If Not _l3.Equals(_abtriebDB.Abtrieb_l3) Then istAbweichend = True
            ' Double.Equals is an exact comparison: 20.0000001 against 20 counts as deviating.
            If Not _l4.Equals(_abtriebDB.Abtrieb_l4) Then istAbweichend = True
            If Not _l5.Equals(_abtriebDB.abtrieb_l5) Then istAbweichend = True
            If Not _l6.Equals(_abtriebDB.Abtrieb_l6) Then istAbweichend = True

            'Durchmesser
            If Not _d3.Equals(_abtriebDB.D3_OP8) Then istAbweichend = True
            If Not _d4.Equals(_abtriebDB.D4_OP8) Then istAbweichend = True

            'Eckenradius
            If Not _r.Equals(_abtriebDB.R_OP8) Then istAbweichend = True

            'Werkstoff
            If _werkstoff <> _abtriebDB.Abtrieb_material Then istAbweichend = True

            Dim alterStatus As Boolean = _istSonderwelle
            _istSonderwelle = istAbweichend
            ' SetAbtriebCalc runs when the flag flips, or on every call while it stays True, so
            ' each edit of a deviating shaft is copied into _abtriebCalc; edits that leave the
            ' flag False trigger nothing further.
            If _istSonderwelle <> alterStatus OrElse _istSonderwelle Then
                SetAbtriebCalc()
            End If

        End Sub

        ''' <summary>
        ''' Pflege die Variable IstSonderwelle 
        ''' bzw. die Daten für die Berechnung
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetAbtriebCalc()
            ' Cleared first so that it only reads " - OP8" when the edited values were taken over.
            _optionDesc = ""

            'Berechnungsdaten aus UI ziehen
            If _aktiviert AndAlso _istSonderwelle Then

                'Länge
                _abtriebCalc.Abtrieb_l3 = _l3
                _abtriebCalc.Abtrieb_l4 = _l4
                _abtriebCalc.abtrieb_l5 = _l5
                _abtriebCalc.Abtrieb_l6 = _l6

                'Durchmesser
                _abtriebCalc.D3_OP8 = _d3

                ' D3 is also written as Da of the first Kerben_DIN entry, and Abtrieb_t1 is looked
                ' up from the new D3 in GetNuttiefe_t1.
                _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_1.Da = _d3
                _abtriebCalc.Abtrieb_b1 = _b
                _abtriebCalc.Abtrieb_t1 = GetNuttiefe_t1(_abtriebCalc.D3_OP8)

                ' Da of the second entry is derived from D3 and Kerbart_Pos2 by
                ' GetGetriebeAbtrieb_d5, which throws for any Kerbart other than WA or WAF;
                ' BerechneKarbFaktoren relies on that, as it handles only those two.
                _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_2.Da = GetGetriebeAbtrieb_d5(_abtriebCalc.D3_OP8, _abtriebCalc.Kerbart_Pos2.ToString)
                _abtriebCalc.D4_OP8 = _d4

                'Eckenradius
                _abtriebCalc.R_OP8 = _r

                'Werkstoff
                _abtriebCalc.Abtrieb_material = _werkstoff

                'Berechnung Kerbfaktoren
                BerechneKarbFaktoren()
                ' BerechneKarbFaktoren reads D3, D4, R and the material from _abtriebCalc, and
                ' BerechneKarbPositionen reads the new Abtrieb_l4, so both must follow the copies
                ' above.
                BerechneKarbPositionen()
                _optionDesc = " - OP8"
            Else
                ' Replaces the object rather than undoing single fields, so any reference to the
                ' previous _abtriebCalc keeps its old values.
                _abtriebCalc = _abtriebDB.GetClone
            End If
        End Sub

        ''' <summary>
        ''' WA keeps d3 and WAF subtracts 0.4, so d3 20 gives 20 or 19.6; the same rule sets
        ''' dblD3Nenn in BerechneKarbFaktoren.
        ''' </summary>
        Private Function GetGetriebeAbtrieb_d5(ByVal dblD3 As Double, strKerbartPos2 As String) As Double
            Select Case strKerbartPos2
                Case "WA"
                    Return dblD3
                Case "WAF"
                    Return dblD3 - 0.4
                Case Else
                    Throw New InvalidOperationException($"'{strKerbartPos2}' ist keine gültige Kerbart.")
            End Select
        End Function

        Private Function GetNuttiefe_t1(ByVal dblD3 As Double) As Double

            ' Steps through the upper bounds in order and returns the first match, so each bound
            ' is inclusive: 10 gives 1.8, while 10.01 gives 2.5. A D3 above 65, or NaN, falls
            ' through to the exception.
            Select Case dblD3
                Case Is <= 8 : Return 1.2
                Case Is <= 10 : Return 1.8
                Case Is <= 12 : Return 2.5
                Case Is <= 17 : Return 3
                Case Is <= 22 : Return 3.5
                Case Is <= 30 : Return 4
                Case Is <= 38 : Return 5
                Case Is <= 44 : Return 5
                Case Is <= 50 : Return 5.5
                Case Is <= 58 : Return 6
                Case Is <= 65 : Return 7
                Case Else
                    Throw New InvalidOperationException("Es wurde keine gültige Nuttiefe ermittelt.")
            End Select

        End Function

        Private Sub BerechneKarbFaktoren()
            ' Kerbart_Pos2 is WA or WAF here, since GetGetriebeAbtrieb_d5 already threw otherwise;
            ' r must be above zero, because it divides most terms below.
            Dim d3 As Double = _abtriebCalc.D3_OP8
            Dim d4 As Double = _abtriebCalc.D4_OP8
            Dim r As Double = _abtriebCalc.R_OP8
            Dim kerbPos2 As String = _abtriebCalc.Kerbart_Pos2
            Dim kr As Double = _abtriebCalc.Abtrieb_k2_rz
            Dim tgw1Rm As String = _abtriebCalc.Abtrieb_material
            Dim dreh As Double = _abtriebCalc.Abtrieb_dr

            'Ermittelung Werkstoff anhand der tbl_Getriebe.getriebeabtrieb.Abtrieb_material
            Dim werkstoffDaten As Entities.GetriebeWerkstoff = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoff(tgw1Rm)
            ' An unknown material falls back to the first entry of the material drop-down list,
            ' and that name is written back into _abtriebCalc, so Abtrieb then reports the
            ' fallback material.
            If werkstoffDaten Is Nothing Then
                'ansonsten default wert
                werkstoffDaten = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoff(Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoffeDropDownDataSource.First)
                _abtriebCalc.Abtrieb_material = werkstoffDaten.Werkstoff
            End If

            'Ermittelung Kerbfaktoren 
            Dim sigmaBW As Double
            Dim sigmaFK As Double
            ' Key is used as sigmaBW and Value as sigmaFK; dreh is passed along with the material
            ' data.
            Dim sigmaBWWerte As KeyValuePair(Of Double, Double) = WerkstoffRechner.GetWerkstoffSigmaWerte(werkstoffDaten, dreh)
            sigmaBW = sigmaBWWerte.Key
            sigmaFK = sigmaBWWerte.Value

            'Durchmesser 3/5/Nennmaß
            Dim dblD3Nenn As Double
            'entfällt (fabsd3/fabsd4/irr_d5): da countersink nicht möglich sind
            If kerbPos2 = "WA" Then
                dblD3Nenn = d3
            ElseIf kerbPos2 = "WAF" Then
                ' dblRD5DIN below is half of d4 minus this value, so d4 must exceed dblD3Nenn for
                ' the ratios to stay finite and positive.
                dblD3Nenn = d3 - 0.4
            End If

            'Halber Wellenquerschnitt
            'entfällt (irr_r3/irr_r4/irr_r)
            Dim dblRD5DIN = 0.5 * (d4 - dblD3Nenn)

            'Wert GEF_Wellenabsatz_zd
            'Abtrieb Pos 1
            'Berechnung 1.Art (anwendung FBG)
            Dim GEFWAzdAbt1 As Double = _
                1 + (1 / Math.Sqrt((0.62 * (r / dblRD5DIN)) + (7 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2))))

            'Abtrieb Pos 2
            'Berechnung 2.Art (aus Wälzlager berechnung) 'Pos2 irr_d5 fehlt von der berechnung
            Dim GEFWAzdAbt2 As Double
            ' Example for WA with d3 20, d4 30 and r 1: dblD3Nenn is 20 and dblRD5DIN is 5, so
            ' r/dblRD5DIN is 0.2 and r/dblD3Nenn is 0.05. GEFWAzdAbt1 is then 1 + 1/sqrt(0.124 +
            ' 0.4235) ≈ 2.35. This second value uses 11.6 instead of 7 and adds a small cubic
            ' term, giving 1 + 1/sqrt(0.827) ≈ 2.10.
            GEFWAzdAbt2 = 1 + (1 / Math.Sqrt((0.62 * (r / dblRD5DIN)) + _
                        (11.6 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2)) + _
                        (0.2 * ((r / dblRD5DIN) ^ 3) * (dblD3Nenn / d4))))

            ' The same example gives 1 + 1/sqrt(0.68 + 2.299 + 0.027) ≈ 1.58.
            Dim GEFWAzdAbt3 As Double
            'irr_d5 fehlt von der berechnung
            GEFWAzdAbt3 = 1 + (1 / Math.Sqrt((3.4 * (r / dblRD5DIN)) + _
                                             (38 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2)) + _
                                             (((r / dblRD5DIN) ^ 2) * (dblD3Nenn / d4))))

            'Angepasste Werte bei WAF
            Dim GEFWAzdAbt1Korr As Double
            Dim GEFWAzdAbt2Korr As Double
            Dim GEFWAzdAbt3Korr As Double

            'fabsd3/fabsd4/irr_d5 entfällt bei WAF
            If kerbPos2 = "WAF" Then
                'GEFWAzdAbt1 muss angepasst werden aufgrund der Kerbform 
                'auf <Pos2> WAF 
                Dim GEFWAzdAbt1WAF As Double = _
                    1 + (1 / Math.Sqrt((0.22 * (r / dblRD5DIN)) + (2.74 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2))))

                'GEFWAzdAbt2 muss angepasst werden aufgrund der Kerbform 
                'auf <Pos2> WAF 
                Dim GEFWAzdAbt2WAF As Double = _
                    1 + (1 / Math.Sqrt((0.2 * (r / dblRD5DIN)) + (5.5 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2))))

                'GEFWAzdAbt3 muss angepasst werden aufgrund der Kerbform 
                'auf <Pos2> WAF 
                Dim GEFWAzdAbt3WAF As Double = _
                    1 / Math.Sqrt((0.7 * (r / dblRD5DIN)) + _
                                             (20.6 * (r / dblD3Nenn) * ((1 + (2 * (r / dblD3Nenn))) ^ 2)))

                ' For WAF, the first two factors move from the base value toward the WAF value by
                ' sqrt((d3 − dblD3Nenn)/(d4 − dblD3Nenn)). Since d3 − dblD3Nenn is 0.4, d3 20 and
                ' d4 30 give sqrt(0.4/10.4) ≈ 0.196, about a fifth of the way.
                GEFWAzdAbt1Korr = (((GEFWAzdAbt1WAF - GEFWAzdAbt1) * Math.Sqrt((d3 - dblD3Nenn) / (d4 - dblD3Nenn))) + GEFWAzdAbt1)
                GEFWAzdAbt2Korr = (((GEFWAzdAbt2WAF - GEFWAzdAbt2) * Math.Sqrt((d3 - dblD3Nenn) / (d4 - dblD3Nenn))) + GEFWAzdAbt2)
                ' The third corrected factor is the base value raised by 4%.
                GEFWAzdAbt3Korr = 1.04 * GEFWAzdAbt3

            End If

            'Wert GEF_Kerbe_t1 
            Dim kwAbt As Double

            ' The ratio must strictly exceed 0.67: d3 20 with d4 30 gives 0.667 and a kwAbt of 0.
            ' With d4 29 the ratio is 0.690 and dblRD5DIN is 4.5, so r 1 gives kwAbt = 1/(4·2.121
            ' + 2) ≈ 0.095.
            If dblD3Nenn / d4 > 0.67 Then    'in Mediafinger als Faktor 0.92 eingetragen
                kwAbt = 1 / (4 * Math.Sqrt(dblRD5DIN / r) + 2)
            Else
                kwAbt = 0
            End If

            'Somit gilt:
            Dim betaBWt1Abt As Double
            ' With kwAbt 0 and r 1, betaBWt1Abt is 2.3; betaBWt2Abt below is half of 2.3/r and
            ' ignores kwAbt.
            betaBWt1Abt = 2.3 * (1 + kwAbt) / r

            Dim betaBWt2Abt As Double
            'irr_d5 fehlt von der berechnung 
            'Neuberfaktor bei 2ter kerbe, bleibt immer M1
            betaBWt2Abt = (1.15 / r)

            'Wert GEF_Kerbe_t
            Dim GEFNutbtAbt1_t As Double
            ' Example: sigmaFK 400 gives 10^−0.892 ≈ 0.128, so GEFNutbtAbt1_t = 1 + 1.517·0.128 ≈
            ' 1.195, and GEFNutbtAbt2_t = 1 + 1.072·0.128 ≈ 1.138. A higher sigmaFK pulls both
            ' toward 1.
            GEFNutbtAbt1_t = 1 + (Math.Sqrt(betaBWt1Abt) * 10 ^ (-(0.33 + (sigmaFK / 712))))
            Dim GEFNutbtAbt1_t2 As Double
            ' Kept equal to GEFNutbtAbt1_t through the capping below; it is the divisor for the
            ' second ratio.
            GEFNutbtAbt1_t2 = GEFNutbtAbt1_t

            Dim GEFNutbtAbt2_t As Double
            'irr_d5 fehlt von der berechnung 
            GEFNutbtAbt2_t = 1 + (Math.Sqrt(betaBWt2Abt) * 10 ^ (-(0.33 + (sigmaFK / 712))))

            'Wert GEF_Nutbt_t/t1/t2 Begrenzung auf Kerbfaktor 
            If kerbPos2 = "WA" Then 'Kerbe Pos 2
                'Wert begrenzung GEF_Kerbe_t1 & t2
                If GEFNutbtAbt1_t > GEFWAzdAbt1 Then
                    ' Capping at GEFWAzdAbt1 and GEFWAzdAbt3 keeps the first and third ratios
                    ' computed below at 1 or above. In the example, 1.195 stays below 2.35 and
                    ' 1.138 below 1.58, so nothing is capped.
                    GEFNutbtAbt1_t = GEFWAzdAbt1
                    GEFNutbtAbt1_t2 = GEFNutbtAbt1_t
                End If

                'Wert begrenzung GEF_Kerbe_t3
                If GEFNutbtAbt2_t > GEFWAzdAbt3 Then
                    GEFNutbtAbt2_t = GEFWAzdAbt3
                End If
            ElseIf kerbPos2 = "WAF" Then 'Kerbe Pos 3
                'Wert begrenzung GEF_Kerbe_t1 & t2
                If GEFNutbtAbt1_t > GEFWAzdAbt1Korr Then
                    ' WAF caps against the corrected values, which are set only in the WAF branch
                    ' above.
                    GEFNutbtAbt1_t = GEFWAzdAbt1Korr
                    GEFNutbtAbt1_t2 = GEFNutbtAbt1_t
                End If

                'Wert begrenzung GEF_Kerbe_t3
                If GEFNutbtAbt2_t > GEFWAzdAbt3Korr Then
                    GEFNutbtAbt2_t = GEFWAzdAbt3Korr
                End If
            End If

            'Wert GEF_b (A,B,C)
            Dim c1Abt As Double
            ' Example: sigmaBW 500 gives 3·0.5^0.38 ≈ 2.31 and GEFNutbt_c ≈ 1.39; these
            ' material-only values go into the first Kerben_DIN entry.
            c1Abt = 3 * ((sigmaBW / 1000) ^ 0.38)
            Dim GEFABtbt1 As Double
            GEFABtbt1 = c1Abt

            'Wert GEF_Nutbt_t
            Dim GEFNutbt_c As Double
            GEFNutbt_c = 0.56 * (c1Abt) + 0.1

            'Kerbfaktoren auslesen (der Kerbart entsprechend) 'FBG Berechnung
            Dim GEFWAtbt1Abt As Double
            Dim GEFWAtbt2Abt As Double
            Dim GEFWAtbt3Abt As Double

            ' Each ratio divides a geometry value by its capped counterpart; the example gives
            ' 2.35/1.195 ≈ 1.97 for the first ratio and 1.58/1.138 ≈ 1.39 for the third.
            If kerbPos2 = "WA" Then
                'Kerbe Pos 2
                GEFWAtbt1Abt = GEFWAzdAbt1 / GEFNutbtAbt1_t
                GEFWAtbt2Abt = GEFWAzdAbt2 / GEFNutbtAbt1_t2
                GEFWAtbt3Abt = GEFWAzdAbt3 / GEFNutbtAbt2_t
            ElseIf kerbPos2 = "WAF" Then
                'Kerbe Pos 3
                GEFWAtbt1Abt = GEFWAzdAbt1Korr / GEFNutbtAbt1_t
                GEFWAtbt2Abt = GEFWAzdAbt2Korr / GEFNutbtAbt1_t2
                GEFWAtbt3Abt = GEFWAzdAbt3Korr / GEFNutbtAbt2_t
            End If

            'Bezugswerte GEF_GEF_Nabttbt
            Dim GEFGEFNabttbt1 As Double
            Dim GEFGEFNabttbt2 As Double
            Dim GEFGEFNabttbt3 As Double
            ' The first divisor is fixed at 1; the second follows dblD3Nenn, and the third copies
            ' the second.
            GEFGEFNabttbt1 = 1  'FB2

            'Wert GEF_Nabttbt2 - immer WAF ausser keine WAF vorhanden ist
            If dblD3Nenn < 7.5 Then
                'existiert nicht
                GEFGEFNabttbt2 = 1
            End If
            If (dblD3Nenn >= 7.5) And (dblD3Nenn < 150) Then
                ' Falls logarithmically from 1 at 7.5 to 0.8 at 150, meeting both outer branches
                ' without a jump; dblD3Nenn 20 gives 1 − 0.2·ln(2.667)/ln(20) ≈ 0.935.
                GEFGEFNabttbt2 = 1 - ((0.2) * (Math.Log(dblD3Nenn / 7.5) / Math.Log(20)))
            End If
            If dblD3Nenn >= 150 Then
                GEFGEFNabttbt2 = 0.8
            End If
            GEFGEFNabttbt3 = GEFGEFNabttbt2

            'Wert GEF_KFAwtbt
            Dim KFAwtbtAbt As Double
            ' Uses base-10 logarithms: kr 10 with sigmaBW 500 gives 1 − 0.22·1·(1.398 − 1) ≈
            ' 0.912. A kr of 1, or a sigmaBW of 200, makes it exactly 1.
            KFAwtbtAbt = 1 - (0.22 * (Math.Log(kr) / Math.Log(10))) * _
                ((Math.Log(sigmaBW / 20) / Math.Log(10)) - 1)

            Dim kfBandbreite2 As Double
            Dim kfBandbreite3 As Double

            kfBandbreite2 = KFAwtbtAbt
            ' Compresses the same factor toward 1, so 0.912 becomes 0.575·0.912 + 0.425 ≈ 0.950.
            kfBandbreite3 = (0.575 * (KFAwtbtAbt)) + 0.425

            ' The first entry takes c1Abt for both GEF_zd and GEF_b, divided by different size
            ' values, and takes GEFNutbt_c for GEF_t; none of these depend on r, d3 or d4.
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_1.GEF_zd = c1Abt / GEFGEFNabttbt1
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_1.GEF_b = GEFABtbt1 / GEFGEFNabttbt2
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_1.GEF_t = GEFNutbt_c / GEFGEFNabttbt3

            ' Each second-entry value is the ratio divided by its size divisor, plus 1/band value,
            ' minus 1, so a band value of 1 adds nothing; the example gives 1.97/1 + 1/0.912 − 1 ≈
            ' 2.07 for GEF_zd.
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_2.GEF_zd = GEFWAtbt1Abt / GEFGEFNabttbt1 + (1 / KFAwtbtAbt) - 1
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_2.GEF_b = GEFWAtbt2Abt / GEFGEFNabttbt2 + (1 / kfBandbreite2) - 1
            _abtriebCalc.Getriebe_Abtrieb_Kerben_DIN_2.GEF_t = GEFWAtbt3Abt / GEFGEFNabttbt3 + (1 / kfBandbreite3) - 1

        End Sub

        ''' <summary>
        ''' Berechnet die Position K2+3 neu auf Grundlage der geänderten Wellenlänge
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BerechneKarbPositionen()

            ' Shifts both K2 and K3 by the change in Abtrieb_l4, always starting from the
            ' reference positions, so repeated calls do not accumulate; an l4 change from 50 to 60
            ' moves a k2_lk of 30 to 40.
            Dim diffL4 As Double

            'Differenz bestimmen
            diffL4 = _abtriebCalc.Abtrieb_l4 - _abtriebDB.Abtrieb_l4

            'K2+3 neu berechnen
            _abtriebCalc.Abtrieb_k2_lk = _abtriebDB.Abtrieb_k2_lk + diffL4
            _abtriebCalc.Abtrieb_k3_lk = _abtriebDB.Abtrieb_k3_lk + diffL4

        End Sub

#End Region


    End Class

End Namespace
