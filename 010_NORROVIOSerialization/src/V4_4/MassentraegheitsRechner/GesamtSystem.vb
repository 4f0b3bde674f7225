' Converts a whole system of bodies between the DriveControl Gesamtsystem entity and this V4_4
' serializable form, and upgrades it from the V4_3 form. AusEntitaetEinlesen and InEntitaetLaden
' walk EinzelkoerperListe in order and hand each body to Einzelkoerper's own conversion. They also
' map AbweichenderSchwerpunkt to the entity's AbweichenderStartpunkt. FillFromPreviousVersion runs
' the base upgrade first, then rebuilds the body list and recreates each V4_3 shape as its V4_4
' counterpart.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner.Formen

Namespace V4_4.MassentraegheitsRechner

Public Class GesamtSystem
    Inherits UpgradableEntity


    '---------- Controls + Properties ----------

    Public Sub New()

    End Sub

    Public Property AbweichenderSchwerpunkt As Double
    ''' <summary>
    ''' The parameterless constructor leaves this Nothing. AusEntitaetEinlesen and
    ''' FillFromPreviousVersion assign a new list, and InEntitaetLaden tolerates Nothing.
    ''' </summary>
    Public Property EinzelkoerperListe As List(Of Einzelkoerper)


    Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.Gesamtsystem) As GesamtSystem

        Dim _Gesamtsystem As New GesamtSystem

        _Gesamtsystem.EinzelkoerperListe = New List(Of Einzelkoerper)

        ' A Nothing entity yields a system with an empty list and AbweichenderSchwerpunkt 0, not
        ' Nothing, so callers can use the result directly.
        If entitaet Is Nothing Then Return _Gesamtsystem

        _Gesamtsystem.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt

        ' Bodies are appended in the entity's order, so three entity bodies give a list of three
        ' at the same indices.
        For Each einzelkoerperEntitaet As DriveControl.Rechner.Mtr.Entities.EinzelKoerper In entitaet.EinzelkoerperListe

            Dim _Einzelkoerper As New Einzelkoerper

            _Einzelkoerper.AusEntitaetEinlesen(einzelkoerperEntitaet)

            _Gesamtsystem.EinzelkoerperListe.Add(_Einzelkoerper)

        Next

        Return _Gesamtsystem
    End Function

    ''' <summary>
    ''' The parameterless constructor leaves EinzelkoerperListe Nothing; the entity then gets an
    ''' empty list. Bodies keep their order.
    ''' </summary>
    Public Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem

        Dim _Gesamtsystem As New DriveControl.Rechner.Mtr.Entities.Gesamtsystem With
        {
        .AbweichenderStartpunkt = AbweichenderSchwerpunkt}

        _Gesamtsystem.EinzelkoerperListe = New List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper)

        If Me.EinzelkoerperListe Is Nothing Then Return _Gesamtsystem
        For Each _Einzelkoerper As Einzelkoerper In Me.EinzelkoerperListe

            _Gesamtsystem.EinzelkoerperListe.Add(_Einzelkoerper.InEntitaetLaden())

        Next

        Return _Gesamtsystem

    End Function

    ''' <summary>
    ''' Names the V4_3 type this class is upgraded from.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type

        Return GetType(V4_3.MassentraegheitsRechner.GesamtSystem)

    End Function

    Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
        MyBase.FillFromPreviousVersion(previousVersion)

        ' Implicit narrowing, so previousVersion must be a V4_3 GesamtSystem or the conversion
        ' throws.
        Dim oldSystem As V4_3.MassentraegheitsRechner.GesamtSystem = previousVersion

        ' Replaces any list the base call may have set, so the rebuilt bodies are the only ones
        ' kept.
        Me.EinzelkoerperListe = New List(Of Einzelkoerper)

        For Each alterKoerper As V4_3.MassentraegheitsRechner.Einzelkoerper In oldSystem.EinzelkoerperListe
            ' Matches exact runtime types with Is, so each V4_3 shape maps to the V4_4 class of
            ' the same name; for example, an old Kugel becomes a new Formen.Kugel, which then
            ' takes its data through FillFromPreviousVersion.
            Dim formType As Type = alterKoerper.Koerper.GetType()
            Dim newForm As KoerperForm
            If formType Is GetType(V4_3.MassentraegheitsRechner.Formen.AllgemeineTraegheit) Then
                newForm = New Formen.AllgemeineTraegheit()
            ElseIf formType Is GetType(V4_3.MassentraegheitsRechner.Formen.Kegelstumpf) Then
                newForm = New Formen.Kegelstumpf()
            ElseIf formType Is GetType(V4_3.MassentraegheitsRechner.Formen.Kugel) Then
                newForm = New Formen.Kugel()
            ElseIf formType Is GetType(V4_3.MassentraegheitsRechner.Formen.Quader) Then
                newForm = New Formen.Quader()
            ElseIf formType Is GetType(V4_3.MassentraegheitsRechner.Formen.HorizontalerZylinder) Then
                newForm = New Formen.HorizontalerZylinder()
            ElseIf formType Is GetType(V4_3.MassentraegheitsRechner.Formen.VertikalerZylinder) Then
                newForm = New Formen.VertikalerZylinder()
            End If
            newForm.FillFromPreviousVersion(alterKoerper.Koerper)

            ' Every other body field is copied one to one from the V4_3 body; only Koerper is
            ' replaced by the upgraded shape.
            Me.EinzelkoerperListe.Add(New Einzelkoerper With
     {
     .Koerper = newForm,
     .MaterialID = alterKoerper.MaterialID,
     .Beschreibung = alterKoerper.Beschreibung,
     .Achsenabstand = alterKoerper.Achsenabstand,
     .Dichte = alterKoerper.Dichte,
     .Traegheit = alterKoerper.Traegheit,
     .Masse = alterKoerper.Masse,
     .Vorzeichen = alterKoerper.Vorzeichen,
     .Anzahl = alterKoerper.Anzahl,
     .RaeumlicheVerteilung = alterKoerper.RaeumlicheVerteilung,
     .StartWinkelAlpha = alterKoerper.StartWinkelAlpha,
     .VerteilungsWinkelDelta = alterKoerper.VerteilungsWinkelDelta,
     .AbweichenderSchwerpunkt = alterKoerper.AbweichenderSchwerpunkt
     })

        Next
    End Sub

End Class

End Namespace
