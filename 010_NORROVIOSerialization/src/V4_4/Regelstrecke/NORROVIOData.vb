Imports NORROVIO.DriveControl

Namespace V4_4.Regelstrecke

    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of Serialization.V4_3.Regelstrecke.NORROVIOData)
        Implements IRegelstreckenNorrovioData

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "rsdx"
            End Get
        End Property

        Public Property Projekt As Projekt
        Public Property Regelstrecken As List(Of Regelstrecke)

        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor. It starts with an empty list and a
        ''' new Projekt, so Projekt is not Nothing right after construction.
        ''' </summary>
        Public Sub New()
            Me.New(New List(Of Regelstrecke), New Projekt)
        End Sub

        Public Sub New(ByVal regelstrecken As List(Of Regelstrecke), ByVal projekt As Projekt)
            Me.Projekt = projekt
            Me.Regelstrecken = regelstrecken
        End Sub

        Public Function GetDeserializedProjekt() As NORROVIO.DriveControl.Entities.Projekt

            ' Wenn ein Projekt serialisiert wurde, gab es damals keine 
            ' Erzwingung des Vornamens. Also, hier wieder einsetzen, da wir 
            ' Einträge bekommen, wo der Vorname Leerstring ist. Der ist aber 
            ' nicht OK...
            ' Vornamen vorhanden??? Nicht so schön, aber sonst gibt es immer Exceptions,
            ' weil bei Neuprojekt-Anlage dann im MainForm die States nicht stimmen.
            If String.IsNullOrEmpty(Me.Projekt.ErstellerVorname) Then
                Me.Projekt.ErstellerVorname = "?"
            End If

            ' Only the fields listed here reach the entity. A field added to Projekt must be added
            ' here too, or it is dropped on load.
            Return New NORROVIO.DriveControl.Entities.Projekt With {
                .ErstellDatum = Me.Projekt.ErstellDatum,
                .ErstellerFirma = Me.Projekt.ErstellerFirma,
                .ErstellerNachname = Me.Projekt.ErstellerNachname,
                .ErstellerVorname = Me.Projekt.ErstellerVorname,
                .ErstellAnrede = Me.Projekt.ErstellAnrede,
                .ErstellEMail = Me.Projekt.ErstellEMail,
                .ErstellTelefon = Me.Projekt.ErstellTelefon,
                .ErstellTitel = Me.Projekt.ErstellTitel,
                .GeaendertDatum = Me.Projekt.GeaendertDatum,
                .GeaendertFirma = Me.Projekt.GeaendertFirma,
                .GeaendertNachname = Me.Projekt.GeaendertNachname,
                .GeaendertVorname = Me.Projekt.GeaendertVorname,
                .GeaendertAnrede = Me.Projekt.GeaendertAnrede,
                .GeaendertEMail = Me.Projekt.GeaendertEMail,
                .GeaendertTelefon = Me.Projekt.GeaendertTelefon,
                .GeaendertTitel = Me.Projekt.GeaendertTitel}

        End Function

        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            ' This returns the stored list itself, not a copy.
            Return Me.Regelstrecken
        End Function

    End Class

End Namespace
