' Narrows a motor list through a cascading selection of manufacturer, series, base type, special
' type and a voltage pair, and keeps only motors whose data quality flag is set. Each level's
' setter stores its value, clears the lower levels and recomputes the narrowed motor set. It then
' restores each lower value if it is still offered, or else falls back to the first offered entry.
' The offered series, type and voltage lists are recomputed from the full list using the upper
' selections, while the manufacturer list comes from the narrowed set. Red flags mark selections
' that are no longer offered and inherit from the level above, and GetAusgewählterMotor resolves a
' complete selection to exactly one motor.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
Public Class MotorenSchluesselFilterManager

    ''' <summary>
    ''' Starts with no selection, so the narrowed set is simply the motors that pass the data
    ''' quality check.
    ''' </summary>
    Public Sub New(ByVal motorenListe As ReadOnlyCollection(Of Motor))
        _alleMotoren = motorenListe
        _verfügbareMotoren = motorenListe.Where(Function(m As Motor) m.DatenqualitaetOk).ToList.AsReadOnly
    End Sub

    ''' <summary>
    ''' Restores a prior selection by writing the fields directly, so no cascade runs and no value
    ''' is checked against the offered lists. The narrowed set stays the quality-filtered full list
    ''' until a setter or SetAusgewählterSpezialtyp runs, and the Rot properties can flag values
    ''' that no longer exist.
    ''' </summary>
    Public Sub New(ByVal motorenListe As ReadOnlyCollection(Of Motor),
                   ByVal hersteller As String, ByVal baureihe As String,
                   ByVal grundtyp As String, ByVal spezialtyp As String,
                   ByVal spannung As KeyValuePair(Of Double, String))

        Me.New(motorenListe)
        _ausgewählterHersteller = hersteller
        _ausgewählteBaureihe = baureihe
        _ausgewählterGrundtyp = grundtyp
        _ausgewählterSpezialtyp = spezialtyp
        _ausgewaehlteSpannung = spannung

    End Sub

#Region "Felder und Eigenschaften"
    Private _ausgewählterHersteller As String
    Private _ausgewählteBaureihe As String
    Private _ausgewählterGrundtyp As String
    Private _ausgewählterSpezialtyp As String
    ''' <summary>
    ''' A default pair of 0.0 and Nothing means that no voltage is selected; the checks below
    ''' compare against New KeyValuePair to detect this.
    ''' </summary>
    Private _ausgewaehlteSpannung As KeyValuePair(Of Double, String)
    Private _alleMotoren As ReadOnlyCollection(Of Motor)
    ''' <summary>
    ''' Narrowed set; it is assigned only in the constructor and in AktualisiereVerfügbareMotoren,
    ''' and both exclude motors that fail the quality check.
    ''' </summary>
    Private _verfügbareMotoren As ReadOnlyCollection(Of Motor)
    Private _Spannungstyp As String
    Private _Spannung As Double


    ''' <summary>
    ''' Plain stored values; the selection logic keeps the chosen voltage in AusgewaehlteSpannung
    ''' instead.
    ''' </summary>
    Public Property Spannungstyp As String
        Get
            Return _Spannungstyp
        End Get
        Set(value As String)
            _Spannungstyp = value
        End Set
    End Property

    Public Property Spannung As Double
        Get
            Return _Spannung
        End Get
        Set(value As Double)
            _Spannung = value
        End Set
    End Property

    Public Property AusgewählterHersteller As String
        Get
            Return _ausgewählterHersteller
        End Get
        Set(value As String)
            _ausgewählterHersteller = value

            ' Lower levels are cleared before the refresh so that AktualisiereVerfügbareMotoren
            ' filters by manufacturer only; the old values are held so they can be restored
            ' afterwards.
            Dim temp_ausgewählte_baureihe As String = _ausgewählteBaureihe
            _ausgewählteBaureihe = Nothing

            Dim temp_ausgewählter_grundtyp As String = _ausgewählterGrundtyp
            _ausgewählterGrundtyp = Nothing

            Dim temp_ausgewählter_spezialtyp As String = _ausgewählterSpezialtyp
            _ausgewählterSpezialtyp = Nothing

            ' This is the only refresh in this setter, so afterwards VerfügbareMotoren holds all
            ' quality-checked motors of the manufacturer, even once the lower levels have been
            ' restored.
            AktualisiereVerfügbareMotoren()

            ' Restoring runs top-down because each offered list depends on the level above, so the
            ' series must be set before VerfügbareGrundtypen is read. If the old series also
            ' exists for the new manufacturer it is kept; otherwise the alphabetically first one
            ' is taken. If no series is offered, First throws InvalidOperationException. The
            ' voltage is left unchanged here.
            If temp_ausgewählte_baureihe Is Nothing OrElse Not VerfügbareBaureihen.Contains(temp_ausgewählte_baureihe) Then
                _ausgewählteBaureihe = GetStandardBaureihe()
            Else
                _ausgewählteBaureihe = temp_ausgewählte_baureihe
            End If
            If temp_ausgewählter_grundtyp Is Nothing OrElse Not VerfügbareGrundtypen.Contains(temp_ausgewählter_grundtyp) Then
                _ausgewählterGrundtyp = GetStandardGrundtyp()
            Else
                _ausgewählterGrundtyp = temp_ausgewählter_grundtyp
            End If
            If temp_ausgewählter_spezialtyp Is Nothing OrElse Not VerfügbareSpezialtypen.Contains(temp_ausgewählter_spezialtyp) Then
                _ausgewählterSpezialtyp = GetStandardSpezialtyp()
            Else
                _ausgewählterSpezialtyp = temp_ausgewählter_spezialtyp
            End If
        End Set
    End Property

    Public Property AusgewählteBaureihe As String
        Get
            Return _ausgewählteBaureihe
        End Get
        Set(value As String)
            ' Same pattern one level down. The manufacturer stays, base and special type are
            ' cleared, the refresh filters by manufacturer and series, and then both types are
            ' restored or defaulted in order.
            _ausgewählteBaureihe = value

            Dim temp_ausgewählter_grundtyp As String = _ausgewählterGrundtyp
            _ausgewählterGrundtyp = Nothing

            Dim temp_ausgewählter_spezialtyp As String = _ausgewählterSpezialtyp
            _ausgewählterSpezialtyp = Nothing

            AktualisiereVerfügbareMotoren()

            If temp_ausgewählter_grundtyp Is Nothing OrElse Not VerfügbareGrundtypen.Contains(temp_ausgewählter_grundtyp) Then
                _ausgewählterGrundtyp = GetStandardGrundtyp()
            Else
                _ausgewählterGrundtyp = temp_ausgewählter_grundtyp
            End If
            If temp_ausgewählter_spezialtyp Is Nothing OrElse Not VerfügbareSpezialtypen.Contains(temp_ausgewählter_spezialtyp) Then
                _ausgewählterSpezialtyp = GetStandardSpezialtyp()
            Else
                _ausgewählterSpezialtyp = temp_ausgewählter_spezialtyp
            End If

        End Set
    End Property

    Public Property AusgewählterGrundtyp As String
        Get
            Return _ausgewählterGrundtyp
        End Get
        Set(value As String)
            ' Only the special type depends on the base type. It is Nothing during the refresh, so
            ' the narrowed set is filtered by manufacturer, series and base type.
            _ausgewählterGrundtyp = value

            Dim temp_ausgewählter_spezialtyp As String = _ausgewählterSpezialtyp
            _ausgewählterSpezialtyp = Nothing

            AktualisiereVerfügbareMotoren()

            If temp_ausgewählter_spezialtyp Is Nothing OrElse Not VerfügbareSpezialtypen.Contains(temp_ausgewählter_spezialtyp) Then
                _ausgewählterSpezialtyp = GetStandardSpezialtyp()
            Else
                _ausgewählterSpezialtyp = temp_ausgewählter_spezialtyp
            End If
        End Set
    End Property

    ''' <summary>
    ''' Written through SetAusgewählterSpezialtyp, which also revalidates the voltage.
    ''' </summary>
    Public ReadOnly Property AusgewählterSpezialtyp As String
        Get
            Return _ausgewählterSpezialtyp
        End Get
    End Property

    ''' <summary>
    ''' Only refreshes the narrowed set. With all five levels filled, the set becomes the motors
    ''' that match the whole selection exactly, and it is empty when no motor has that pair.
    ''' </summary>
    Public Property AusgewaehlteSpannung As KeyValuePair(Of Double, String)
        Get
            Return _ausgewaehlteSpannung
        End Get
        Set(value As KeyValuePair(Of Double, String))
            _ausgewaehlteSpannung = value
            AktualisiereVerfügbareMotoren()
        End Set
    End Property

    ''' <summary>
    ''' Replacing the list refreshes the narrowed set but keeps the current selection even if that
    ''' selection is absent from the new list.
    ''' </summary>
    Public Property AlleMotoren As ReadOnlyCollection(Of Motor)
        Get
            Return _alleMotoren
        End Get
        Set(value As ReadOnlyCollection(Of Motor))
            _alleMotoren = value
            AktualisiereVerfügbareMotoren()
        End Set
    End Property


    Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
        Get
            Return _verfügbareMotoren
        End Get
    End Property

    ''' <summary>
    ''' Built from the narrowed set rather than the full list, so once a manufacturer is chosen the
    ''' list holds at most that manufacturer. HerstellerRot relies on this to flag a selection for
    ''' which no quality-checked motors remain.
    ''' </summary>
    Public ReadOnly Property VerfügbareHersteller As List(Of String)
        Get
            Return _verfügbareMotoren.Where(Function(m As Motor) m.DatenqualitaetOk).Select(Function(m As Motor) m.Hersteller).Distinct.OrderBy(Function(s As String) s).ToList
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty list when no manufacturer is chosen, and GetStandardBaureihe then throws.
    ''' </summary>
    Public ReadOnly Property VerfügbareBaureihen As List(Of String)
        Get
            If String.IsNullOrEmpty(AusgewählterHersteller) Then
                Return New List(Of String)
            Else
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso m.DatenqualitaetOk).Select(Function(m As Motor) m.Baureihe).Distinct.OrderBy(Function(s As String) s).ToList
            End If
        End Get
    End Property

    Public ReadOnly Property VerfügbareGrundtypen As List(Of String)
        Get
            If String.IsNullOrEmpty(AusgewählteBaureihe) Then
                Return New List(Of String)
            Else
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso m.Baureihe = AusgewählteBaureihe AndAlso m.DatenqualitaetOk).Select(Function(m As Motor) m.GrundTyp).Distinct.OrderBy(Function(s As String) s).ToList
            End If
        End Get
    End Property

    Public ReadOnly Property VerfügbareSpezialtypen As List(Of String)
        Get
            If String.IsNullOrEmpty(AusgewählterGrundtyp) Then
                Return New List(Of String)
            Else
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso m.Baureihe = AusgewählteBaureihe AndAlso m.GrundTyp = AusgewählterGrundtyp AndAlso m.DatenqualitaetOk).Select(Function(m As Motor) m.SpezialTyp).Distinct.OrderBy(Function(s As String) s).ToList
            End If
        End Get

    End Property


#End Region

#Region "Rot markierte Felder"

    ''' <summary>
    ''' An empty selection is never red. Otherwise, red means the value is missing from its offered
    ''' list, and each lower level ORs in the level above, so a red manufacturer turns every filled
    ''' lower level red as well.
    ''' </summary>
    Public ReadOnly Property HerstellerRot As Boolean
        Get
            If String.IsNullOrEmpty(_ausgewählterHersteller) Then
                Return False
            Else
                Return Not VerfügbareHersteller.Contains(_ausgewählterHersteller)
            End If
        End Get
    End Property

    Public ReadOnly Property BaureiheRot As Boolean
        Get
            If String.IsNullOrEmpty(_ausgewählteBaureihe) Then
                Return False
            Else
                Return Not VerfügbareBaureihen.Contains(_ausgewählteBaureihe) OrElse HerstellerRot
            End If
        End Get
    End Property

    Public ReadOnly Property GrundtypRot As Boolean
        Get
            If String.IsNullOrEmpty(_ausgewählterGrundtyp) Then
                Return False
            Else
                Return Not VerfügbareGrundtypen.Contains(_ausgewählterGrundtyp) OrElse BaureiheRot
            End If
        End Get
    End Property

    Public ReadOnly Property SpezialtypRot As Boolean
        Get
            If String.IsNullOrEmpty(_ausgewählterSpezialtyp) Then
                Return False
            Else
                Return Not VerfügbareSpezialtypen.Contains(_ausgewählterSpezialtyp) OrElse GrundtypRot
            End If
        End Get
    End Property

    Public Function GetSpannungRot() As Boolean
        ' The default pair counts as no selection. Contains compares both the Double and the type
        ' string exactly.
        If _ausgewaehlteSpannung.Equals(New KeyValuePair(Of Double, String)) Then
            Return False
        Else
            Return Not Me.GetVerfuegbareSpannungen().Contains(_ausgewaehlteSpannung) OrElse SpezialtypRot
        End If
    End Function

#End Region

    ''' <summary>
    ''' Clears the voltage before refreshing, so the narrowed set is filtered only down to base type
    ''' level, because GetVerfügbareMotoren ignores the special type until a voltage is set. The old
    ''' voltage is kept if the new special type still offers it; otherwise the first offered voltage
    ''' is taken, and First throws if none is offered.
    ''' </summary>
    Public Sub SetAusgewählterSpezialtyp(value As String)
        _ausgewählterSpezialtyp = value

        Dim temp_ausgewählte_spannung As KeyValuePair(Of Double, String) = _ausgewaehlteSpannung
        _ausgewaehlteSpannung = Nothing
        AktualisiereVerfügbareMotoren()

        If temp_ausgewählte_spannung.Equals(New KeyValuePair(Of Double, String)) OrElse Not GetVerfuegbareSpannungen().Contains(temp_ausgewählte_spannung) Then
            _ausgewaehlteSpannung = GetStandardSpannung()
        Else
            _ausgewaehlteSpannung = temp_ausgewählte_spannung
        End If
    End Sub

    ''' <summary>
    ''' Guards only on the base type but filters on all four levels. Duplicates are not removed, so
    ''' two motors with the same voltage pair yield two equal entries.
    ''' </summary>
    Public Function GetVerfuegbareSpannungen() As KeyValuePair(Of Double, String)()
        If String.IsNullOrEmpty(AusgewählterGrundtyp) Then
            Return {}
        Else
            Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso m.Baureihe = AusgewählteBaureihe AndAlso m.GrundTyp = AusgewählterGrundtyp AndAlso m.SpezialTyp = AusgewählterSpezialtyp AndAlso m.DatenqualitaetOk).Select(Function(m As Motor) New KeyValuePair(Of Double, String)(m.Spannung, m.Spannungstyp)).ToArray
        End If
    End Function

    ''' <summary>
    ''' True only when all four names are non-empty and the voltage is not the default pair.
    ''' </summary>
    Private Function AlleMotorDatenVorhanden() As Boolean
        If Not String.IsNullOrEmpty(AusgewählterHersteller) AndAlso
           Not String.IsNullOrEmpty(AusgewählteBaureihe) AndAlso
           Not String.IsNullOrEmpty(AusgewählterGrundtyp) AndAlso
           Not String.IsNullOrEmpty(AusgewählterSpezialtyp) AndAlso
           Not AusgewaehlteSpannung.Equals(New KeyValuePair(Of Double, String)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing for an incomplete selection. Single throws unless exactly one motor in the
    ''' narrowed set has a key equal to the MotorKey built here.
    ''' </summary>
    Public Function GetAusgewählterMotor() As Motor
        Dim key As MotorKey
        If Not AlleMotorDatenVorhanden() Then
            Return Nothing
        End If

        key = New MotorKey(AusgewählterHersteller,
                           AusgewählteBaureihe,
                           AusgewählterGrundtyp,
                           AusgewählterSpezialtyp,
                           AusgewaehlteSpannung.Key,
                           AusgewaehlteSpannung.Value)
        Return _verfügbareMotoren.Single(Function(m) key.Equals(m.GetKey))
    End Function

    ''' <summary>
    ''' All refreshes pass through here. The quality filter is applied after GetVerfügbareMotoren,
    ''' which does not check quality itself.
    ''' </summary>
    Private Sub AktualisiereVerfügbareMotoren()
        _verfügbareMotoren = GetVerfügbareMotoren.Where(Function(m As Motor) m.DatenqualitaetOk).ToList.AsReadOnly
    End Sub

    ''' <summary>
    ''' Requires exact equality on all six fields, including the Double voltage.
    ''' </summary>
    Private Function MotorStimmtMitAuswahlUeberein(ByVal motor As Motor) As Boolean
        If motor.Hersteller = AusgewählterHersteller AndAlso
           motor.Baureihe = AusgewählteBaureihe AndAlso
           motor.GrundTyp = AusgewählterGrundtyp AndAlso
           motor.SpezialTyp = AusgewählterSpezialtyp AndAlso
           motor.Spannung = AusgewaehlteSpannung.Key AndAlso
           motor.Spannungstyp = AusgewaehlteSpannung.Value Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Picks the deepest filter the selection supports: all fields when complete, otherwise base
    ''' type, then series, else manufacturer alone. The special type is used only in the complete
    ''' case. With no manufacturer chosen, the last branch compares Hersteller against Nothing,
    ''' which VB string equality treats as an empty string.
    ''' </summary>
    Private Function GetVerfügbareMotoren() As ReadOnlyCollection(Of Motor)
        If AlleMotorDatenVorhanden() Then
            Return _alleMotoren.Where(Function(m As Motor) MotorStimmtMitAuswahlUeberein(m)).ToList.AsReadOnly()
        Else
            If Not String.IsNullOrEmpty(AusgewählteBaureihe) AndAlso
               Not String.IsNullOrEmpty(AusgewählterGrundtyp) Then
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso
                                                    m.Baureihe = AusgewählteBaureihe AndAlso
                                                    m.GrundTyp = AusgewählterGrundtyp).ToList.AsReadOnly
            ElseIf Not String.IsNullOrEmpty(AusgewählteBaureihe) Then
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller AndAlso
                                                    m.Baureihe = AusgewählteBaureihe).ToList.AsReadOnly
            Else
                Return _alleMotoren.Where(Function(m As Motor) m.Hersteller = AusgewählterHersteller).ToList.AsReadOnly
            End If
        End If
    End Function

    ''' <summary>
    ''' Each default is the first entry of the sorted offered list, and First throws
    ''' InvalidOperationException when that list is empty.
    ''' </summary>
    Private Function GetStandardBaureihe() As String
        Return VerfügbareBaureihen.First
    End Function

    Private Function GetStandardGrundtyp() As String
        Return VerfügbareGrundtypen.First
    End Function

    Private Function GetStandardSpezialtyp() As String
        Return VerfügbareSpezialtypen.First
    End Function

    Private Function GetStandardSpannung() As KeyValuePair(Of Double, String)
        Return GetVerfuegbareSpannungen.First
    End Function

End Class
End Namespace
