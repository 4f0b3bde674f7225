' Computes gearbox loss torque from temperature-dependent coefficient rows. ReadVerlustparameter
' must run first. It lazily loads the rows, the conductance record and the series record, then
' clamps the operating and start temperatures into the range the rows cover. For each of these two
' temperatures it copies the nearest rows at or below and at or above into two-slot arrays.
' funcVerlustmoment evaluates the loss model, old or new form chosen by the series flag, for both
' slots. It then interpolates linearly in temperature and switches to a quadratic through the
' origin at low input speeds.
Namespace Regelstrecke.Getriebe
Public Class GetriebeVerluste

    ''' <summary>
    ''' One coefficient row in memory, with t in degrees Celsius, the same scale as thetaV and
    ''' thetaStart.
    ''' </summary>
    Public Structure TemperaturKoeffizienten
        Public t As Double
        Public A As Double
        Public B As Double
        Public C As Double
        Public D As Double
        Public E As Double
        Public F As Double
    End Structure

    ''' <summary>
    ''' Loaded once per instance by ReadGetriebeVerlust and reused on later calls; every row carries
    ''' a temperature T and coefficients A to F.
    ''' </summary>
    Private _tempKoeffizienten As List(Of Entities.GetriebeVerlustparameter)
    Private _getriebeLeitwert As Entities.GetriebeLeitwert

    Private _baureihe As Entities.GetriebeBaureihe
    Private ReadOnly _getriebe As Entities.Getriebe

    Private ReadOnly _getriebeUmgebungsKey As GetriebeUmgebungsKey
    Private ReadOnly _getriebeLeitwerteKey As GetriebeLeitwerteKey
    Private ReadOnly _serie As String
    ''' <summary>
    ''' Celsius bounds of the coefficient rows. They stay 0 when the list is empty, which clamps
    ''' both working temperatures to 0.
    ''' </summary>
    Private _minTempC As Double
    Private _maxTempC As Double
    Private mKTGMin As TemperaturKoeffizienten
    Private mKTGMax As TemperaturKoeffizienten
    Private mKTSMin As TemperaturKoeffizienten
    Private mKTSMax As TemperaturKoeffizienten

    Sub New(pGetriebeKey As GetriebeUmgebungsKey, getriebeLeitwerteKey As GetriebeLeitwerteKey, serie As String, getriebe As Entities.Getriebe)
        _getriebeUmgebungsKey = pGetriebeKey
        _getriebeLeitwerteKey = getriebeLeitwerteKey
        _serie = serie
        _getriebe = getriebe
    End Sub

    Public ReadOnly Property Getriebe_Tmin_inK As Double
        Get
            Return _minTempC + 273.15
        End Get
    End Property
    Public ReadOnly Property Getriebe_Tmax_inK As Double
        Get
            Return _maxTempC + 273.15
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 until ReadGetriebeVerlust has found a conductance record.
    ''' </summary>
    Public ReadOnly Property QL As Double
        Get
            Return If(_getriebeLeitwert Is Nothing, 0, _getriebeLeitwert.q_Katalogmodell)
        End Get

    End Property
    ''' <summary>
    ''' Each repository lookup runs only while its field is Nothing, so repeated calls cost nothing
    ''' beyond recomputing the temperature range. SingleOrDefault raises an exception if more than
    ''' one conductance row matches the key.
    ''' </summary>
    Public Sub ReadGetriebeVerlust()
        If _tempKoeffizienten Is Nothing Then
            _tempKoeffizienten = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeVerlustleistungen(_getriebeUmgebungsKey).ToList()
        End If

        If _getriebeLeitwert Is Nothing Then
            _getriebeLeitwert = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeLeitwerte(_getriebeLeitwerteKey).SingleOrDefault()
        End If

        If _baureihe Is Nothing Then
            _baureihe = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeBaureihe(_serie)
        End If

        If _tempKoeffizienten.Any() Then
            _minTempC = _tempKoeffizienten.Min(Function(tk) tk.T)
            _maxTempC = _tempKoeffizienten.Max(Function(tk) tk.T)
        End If
    End Sub

    ''' <summary>
    ''' Fills both coefficient sets that funcVerlustmoment reads: index 0 holds the row at or below
    ''' the temperature, index 1 the row at or above it. When the temperature equals a row's T, both
    ''' slots get that same row.
    ''' </summary>
    Public Sub ReadVerlustparameter(pUmgebungsbedingungen As Umgebungsbedingungen.Umgebungsbedingungen)
        ReadGetriebeVerlust()
        thetaV = pUmgebungsbedingungen.TemperaturGetriebe - 273.15
        ' Clamping keeps the later row searches from coming back empty at either end of the table;
        ' with rows at 20 and 80 °C, 100 °C becomes 80.
        If (thetaV < _minTempC) Then thetaV = _minTempC
        If (thetaV > _maxTempC) Then thetaV = _maxTempC
        'Korrekturterm für die Getriebelastigkeitsverluste

        Dim kleinerOderGleichMin = (From tk In _tempKoeffizienten
                                    Where tk.T <= thetaV)
        Dim tkMinGrenze = kleinerOderGleichMin.OrderByDescending(Function(tk) tk.T).FirstOrDefault()

        LoadKoeffizienten(mKTGMin, tkMinGrenze)

        Dim groeserOderGleichMax = (From tk In _tempKoeffizienten
                                    Where tk.T >= thetaV)
        Dim tkMaxGrenze = groeserOderGleichMax.OrderBy(Function(tk) tk.T).FirstOrDefault()

        LoadKoeffizienten(mKTGMax, tkMaxGrenze)

        ' Copies into the flat arrays that funcTvModell indexes by StufenID, where 0 means the
        ' lower temperature row and 1 the upper one.
        thetaStufe_betrieb(0) = mKTGMin.t
        a_betrieb(0) = mKTGMin.A
        b_betrieb(0) = mKTGMin.B
        c_betrieb(0) = mKTGMin.C
        d_betrieb(0) = mKTGMin.D
        e_betrieb(0) = mKTGMin.E
        f_betrieb(0) = mKTGMin.F

        thetaStufe_betrieb(1) = mKTGMax.t
        a_betrieb(1) = mKTGMax.A
        b_betrieb(1) = mKTGMax.B
        c_betrieb(1) = mKTGMax.C
        d_betrieb(1) = mKTGMax.D
        e_betrieb(1) = mKTGMax.E
        f_betrieb(1) = mKTGMax.F

        ' Repeats the same bracketing for the start temperature, so start and operating losses can
        ' use different rows.
        thetaStart = pUmgebungsbedingungen.GetriebeStarttemperatur - 273.15
        If (thetaStart < _minTempC) Then thetaStart = _minTempC
        If (thetaStart > _maxTempC) Then thetaStart = _maxTempC
        'Korrekturterm für die Getriebelastigkeitsverluste

        Dim things = (From tk In _tempKoeffizienten
                      Where tk.T <= thetaStart)
        Dim tkMinGrenzeStart = things.OrderByDescending(Function(tk) tk.T).FirstOrDefault()

        LoadKoeffizienten(mKTSMin, tkMinGrenzeStart)

        Dim groeserOderGleichStart = (From tk In _tempKoeffizienten
                                      Where tk.T >= thetaStart)
        Dim tkMaxGrenzeStart = groeserOderGleichStart.OrderBy(Function(tk) tk.T).FirstOrDefault()

        LoadKoeffizienten(mKTSMax, tkMaxGrenzeStart)

        thetaStufe_start(0) = mKTSMin.t
        a_start(0) = mKTSMin.A
        b_start(0) = mKTSMin.B
        c_start(0) = mKTSMin.C
        d_start(0) = mKTSMin.D
        e_start(0) = mKTSMin.E
        f_start(0) = mKTSMin.F

        thetaStufe_start(1) = mKTSMax.t
        a_start(1) = mKTSMax.A
        b_start(1) = mKTSMax.B
        c_start(1) = mKTSMax.C
        d_start(1) = mKTSMax.D
        e_start(1) = mKTSMax.E
        f_start(1) = mKTSMax.F
    End Sub

    ''' <summary>
    ''' ByRef is needed because the structure is a value type; a ByVal copy would be filled and then
    ''' discarded. A Nothing row leaves the target unchanged, holding zeros or the previous call's
    ''' values.
    ''' </summary>
    Sub LoadKoeffizienten(ByRef pKoefData As TemperaturKoeffizienten, getriebeVerlustparametersKoeffizienten As Entities.GetriebeVerlustparameter)
        If (getriebeVerlustparametersKoeffizienten Is Nothing) = False Then
            With pKoefData
                .t = getriebeVerlustparametersKoeffizienten.T
                .A = getriebeVerlustparametersKoeffizienten.A
                .B = getriebeVerlustparametersKoeffizienten.B
                .C = getriebeVerlustparametersKoeffizienten.C
                .D = getriebeVerlustparametersKoeffizienten.D
                .E = getriebeVerlustparametersKoeffizienten.E
                .F = getriebeVerlustparametersKoeffizienten.F
            End With
        End If
    End Sub

    ''' <summary>
    ''' Below the speed limit it replaces the model by c*n² + b*n. This quadratic is zero at
    ''' standstill and matches the model's value and its slope, measured over the next 100 rpm, at
    ''' the limit. It also avoids Math.Log at n1 = 0.
    ''' </summary>
    Private Function funcTvInterpolationKleineDrehzahlen(n1 As Double, t2 As Double, n1_grenz_inpol As Double, stufenID As Byte, start As Boolean) As Double

        Dim TV_1 As Double, TV_2 As Double, TV_3 As Double

        'Hier beziehen wir uns auf den Zahlenwert, der schon bei der Bestimmung der Stufe ermittelt worden ist
        TV_1 = funcTvModell(n1_grenz_inpol, t2, stufenID, start)
        TV_2 = funcTvModell(n1_grenz_inpol + 100, t2, stufenID, start)
        TV_3 = (TV_2 - TV_1) / (100)
        ' Check: p(n_g) = cc n_g² + (TV_3 - 2 cc n_g) n_g = TV_3 n_g - cc n_g² = TV_1, and p'(n_g)
        ' = TV_3.
        Dim cc As Double = (TV_3 * n1_grenz_inpol - TV_1) / n1_grenz_inpol ^ 2 'Koeffizient des quadratischen Ansatz
        Dim bb As Double = TV_3 - 2 * cc * n1_grenz_inpol ' Koeffizient des linearen Ansatz
        Return cc * n1 ^ 2 + bb * n1 ' quadratisches Polynom
    End Function

    ''' <summary>
    ''' t1 comes from the lower temperature row and t2lo from the upper one. The result is
    ''' interpolated at the clamped working temperature, which is in Kelvin here but is taken from
    ''' the same Celsius values, so the offset cancels.
    ''' </summary>
    Public Function funcVerlustmoment(ByVal n1 As Double, ByVal T2 As Double, ByVal Start As Boolean) As Double
        ' ----------------------------------------------------------------
        ' Die Funktion verkuerzt den logischen Ablauf bei der Bestimmung
        ' des Verlustmoments abhängig vom Lastmoment und der Drehzahl für
        ' die Getriebeprüfung (Betrieb) und den Start
        ' ----------------------------------------------------------------

        Dim t1, t2lo, t2up, TVe As Double
        Dim t2Stufe(1) As Double

        Dim TV_Grenze As Double 'Hysterese von Prio der Lastverluste
        Dim ws1 As Double

        ' For example, n1_Grenz_Dicht = 3000 gives a limit of 360, so speeds up to 360 use the
        ' quadratic form.
        TV_Grenze = 0.12 * _getriebe.n1_Grenz_Dicht

        '-------------------------------------------------------------

        If n1 > TV_Grenze Then ' gebräuchlicher Drehzahlbereich
            t1 = funcTvModell(n1, T2, 0, Start)
            t2lo = funcTvModell(n1, T2, 1, Start)
        Else
            t1 = funcTvInterpolationKleineDrehzahlen(n1, T2, TV_Grenze, 0, Start)
            t2lo = funcTvInterpolationKleineDrehzahlen(n1, T2, TV_Grenze, 1, Start)
        End If

        If Start Then
            ws1 = thetaStart + 273.15
            t2Stufe(0) = thetaStufe_start(0) + 273.15
            t2Stufe(1) = thetaStufe_start(1) + 273.15
        Else
            ws1 = thetaV + 273.15
            t2Stufe(0) = thetaStufe_betrieb(0) + 273.15
            t2Stufe(1) = thetaStufe_betrieb(1) + 273.15
        End If

        ' Equal bracket temperatures happen at an exact row match, at a clamped end, or when no
        ' rows exist. Returning t1 then avoids a division by zero.
        If t2Stufe(1) - t2Stufe(0) = 0 Then
            TVe = t1
        Else
            ' With rows at 20 and 40 °C and a working temperature of 30 °C, the factor is 10/20,
            ' giving the midpoint of t1 and t2lo.
            TVe = t1 + (t2lo - t1) / (t2Stufe(1) - t2Stufe(0)) * (ws1 - t2Stufe(0))
        End If


        funcVerlustmoment = TVe

    End Function

    'Temperatur Verlust-Funktion
    Private Function funcTvModell(n1 As Double, T2 As Double, StufenID As Byte, Start As Boolean) As Double

        ' NaN is only the starting value; every branch overwrites it. The new thermal model is
        ' quadratic in ln(n1) and T2 with a cross term. The old one is linear in n1 and T2 plus a
        ' sqrt(n1)·ln(n1) term.
        Dim TVmod As Double = Double.NaN

        If Not Start Then 'wenn dann Betriebsverluste

            If _baureihe.Neues_Thermikmodell Then
                TVmod = a_betrieb(StufenID) + b_betrieb(StufenID) * Math.Log(n1) + c_betrieb(StufenID) * T2 + d_betrieb(StufenID) * Math.Log(n1) ^ 2.0R + e_betrieb(StufenID) * T2 ^ 2.0R + f_betrieb(StufenID) * T2 * Math.Log(n1)

            Else
                TVmod = a_betrieb(StufenID) + b_betrieb(StufenID) * n1 + c_betrieb(StufenID) * n1 ^ 0.5R * Math.Log(n1) + d_betrieb(StufenID) * T2

            End If

        Else 'Start!!!
            If _baureihe.Neues_Thermikmodell Then
                TVmod = a_start(StufenID) + b_start(StufenID) * Math.Log(n1) + c_start(StufenID) * T2 + d_start(StufenID) * Math.Log(n1) ^ 2.0R + e_start(StufenID) * T2 ^ 2.0R + f_start(StufenID) * T2 * Math.Log(n1)

            Else
                TVmod = a_start(StufenID) + b_start(StufenID) * n1 + c_start(StufenID) * n1 ^ 0.5R * Math.Log(n1) + d_start(StufenID) * T2

            End If
        End If

        funcTvModell = TVmod

    End Function
    ''' <summary>
    ''' Working state written by ReadVerlustparameter: clamped Celsius temperatures plus
    ''' coefficients for the lower (0) and upper (1) bracket rows.
    ''' </summary>
    Private thetaV As Double
    Private thetaStufe_betrieb(1) As Double
    ''' <summary>
    ''' The operating-coefficient arrays are public, so outside code can read or overwrite them
    ''' between ReadVerlustparameter and funcVerlustmoment.
    ''' </summary>
    Public a_betrieb(1) As Double
    Public b_betrieb(1) As Double
    Public c_betrieb(1) As Double
    Public d_betrieb(1) As Double
    Public e_betrieb(1) As Double
    Public f_betrieb(1) As Double

    ''' <summary>
    ''' Same layout as the operating set, for the start temperature; only funcTvModell reads these
    ''' arrays when Start is True.
    ''' </summary>
    Private thetaStart As Double
    Private thetaStufe_start(1) As Double
    Private a_start(1) As Double
    Private b_start(1) As Double
    Private c_start(1) As Double
    Private d_start(1) As Double
    Private e_start(1) As Double
    Private f_start(1) As Double

End Class
End Namespace
