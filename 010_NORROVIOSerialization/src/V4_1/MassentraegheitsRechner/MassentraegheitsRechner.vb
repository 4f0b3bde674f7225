' The V4.1 file model for the mass-inertia calculator is defined here. GesamtSystem holds a
' centre-of-gravity offset and a list of Einzelkoerper, and converts to and from the DriveControl
' Gesamtsystem entity one body at a time. KoerperForm is the abstract shape base, and its factory
' turns an entity into the matching shape class. NORROVIOData wraps a GesamtSystem as an .mtrx
' file and fills itself from V4 data through FillFromPreviousVersion.
Imports NORROVIO.Serialization.V4.MassentraegheitsRechner
Imports NORROVIO.Serialization.V4_1.MassentraegheitsRechner.Formen

Namespace V4_1.MassentraegheitsRechner
    Public Class GesamtSystem
        Public Sub New()
        End Sub

        Public Property AbweichenderSchwerpunkt As Double

        Public Property EinzelkoerperListe As List(Of Einzelkoerper) 'Listen aus Einzelkörper

        ''' <summary>
        ''' The entity's AbweichenderStartpunkt maps to AbweichenderSchwerpunkt. Each entity body is
        ''' read into a new Einzelkoerper and appended in the same order, so an entity with no
        ''' bodies yields an empty, non-Nothing list.
        ''' </summary>
        Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.Gesamtsystem) As GesamtSystem
            Dim ergebnis = New GesamtSystem
            ergebnis.EinzelkoerperListe = New List(Of Einzelkoerper)
            ergebnis.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt

            For Each entitaetsKoerper In entitaet.EinzelkoerperListe
                Dim element = New Einzelkoerper
                element.AusEntitaetEinlesen(entitaetsKoerper)
                ergebnis.EinzelkoerperListe.Add(element)
            Next

            Return ergebnis
        End Function

        ''' <summary>
        ''' The parameterless constructor leaves EinzelkoerperListe Nothing; the entity then gets an
        ''' empty list.
        ''' </summary>
        Public Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
            Dim ergebnis = New DriveControl.Rechner.Mtr.Entities.Gesamtsystem With {
                .AbweichenderStartpunkt = Me.AbweichenderSchwerpunkt
            }
            ergebnis.EinzelkoerperListe = New List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
            If EinzelkoerperListe Is Nothing Then Return ergebnis
            ' Bodies are converted in list order, so index positions match between this object and
            ' the resulting entity.
            For Each koerper In EinzelkoerperListe
                ergebnis.EinzelkoerperListe.Add(koerper.InEntitaetLaden())
            Next
            Return ergebnis
        End Function

    End Class

    ''' <summary>
    ''' Each concrete shape needs an XmlInclude here so XmlSerializer can write and read it through
    ''' a KoerperForm-typed member. A new shape also needs a Case in AusEntitaetEinlesen.
    ''' </summary>
    <System.Xml.Serialization.XmlInclude(GetType(AllgemeineTraegheit))>
    <System.Xml.Serialization.XmlInclude(GetType(Kegelstumpf))>
    <System.Xml.Serialization.XmlInclude(GetType(Kugel))>
    <System.Xml.Serialization.XmlInclude(GetType(Quader))>
    <System.Xml.Serialization.XmlInclude(GetType(HorizontalerZylinder))>
    <System.Xml.Serialization.XmlInclude(GetType(VertikalerZylinder))>
    Public MustInherit Class KoerperForm
        Public MustOverride ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform

        ''' <summary>
        ''' For example, an entity with FormTyp Quader goes to New Quader(entitaet), which copies
        ''' Laenge, Hoehe and Tiefe. The constructors re-check the runtime type, so an entity whose
        ''' FormTyp disagrees with its class throws TypeAccessException. Unlisted enum values throw
        ''' UnhandledEnumValueException.
        ''' </summary>
        Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm) As KoerperForm
            Dim ret As KoerperForm
            Select Case entitaet.FormTyp
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
                    ret = New AllgemeineTraegheit(entitaet)
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.horizontalerZylinder
                    ret = New HorizontalerZylinder(entitaet)
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.kegelstumpf
                    ret = New Kegelstumpf(entitaet)
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
                    ret = New Kugel(entitaet)
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
                    ret = New Quader(entitaet)
                Case = DriveControl.Rechner.Mtr.Enums.Koerperform.vertikalerZylinder
                    ret = New VertikalerZylinder(entitaet)
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(entitaet.FormTyp)
            End Select
            Return ret
        End Function

        Public MustOverride Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm

    End Class

    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4.MassentraegheitsRechner.NORROVIOData)

        ''' <summary>
        ''' A new file starts with an empty GesamtSystem whose EinzelkoerperListe is still Nothing.
        ''' </summary>
        Public Sub New()
            Me.New(New GesamtSystem())
        End Sub

        Public Sub New(gesamtSystem As GesamtSystem)
            Me.GesamtSystem = gesamtSystem
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "mtrx"
            End Get
        End Property

        Public Property GesamtSystem As GesamtSystem

        ''' <summary>
        ''' The null-conditional call means a V4 file without a GesamtSystem produces Nothing here
        ''' instead of an exception.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As V4.MassentraegheitsRechner.NORROVIOData)
            Me.GesamtSystem = previousVersion.GesamtSystem?.ToV4_1()
        End Sub
    End Class
End Namespace
