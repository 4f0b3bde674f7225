' Forms the root of a version 5 control path file with extension rsdx, holding project metadata
' and a list of control paths, and can be upgraded from the version 4.4 root. Callers read the
' project as a drive control entity and the control paths through the interface method.
Namespace V5.Regelstrecke

    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_4.Regelstrecke.NORROVIOData)

        Implements IRegelstreckenNorrovioData

        ''' <summary>
        ''' This constructor takes no parameters, which XML deserialization needs, and starts with
        ''' an empty list and a new project, so neither property is null before reading.
        ''' </summary>
        Sub New()
            Me.New(New List(Of Regelstrecke), New Projekt())
        End Sub

        Public Sub New(regelstrecken As List(Of Regelstrecke), projekt As Projekt)
            MyBase.New()

            Me.Projekt = projekt
            Me.Regelstrecken = regelstrecken
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "rsdx"
            End Get
        End Property

        Public Property Projekt As Projekt
        Public Property Regelstrecken As List(Of Regelstrecke)

        ''' <summary>
        ''' A null or empty creator first name is replaced with "?" on the stored project itself, so
        ''' the change persists. All sixteen fields are then copied into a new entity, and a null
        ''' project throws here.
        ''' </summary>
        Public Function GetDeserializedProjekt() As DriveControl.Entities.Projekt
            If String.IsNullOrEmpty(Projekt.ErstellerVorname) Then
                Projekt.ErstellerVorname = "?"
            End If

            Return New DriveControl.Entities.Projekt With {
                .ErstellDatum = Projekt.ErstellDatum,
                .ErstellerFirma = Projekt.ErstellerFirma,
                .ErstellerNachname = Projekt.ErstellerNachname,
                .ErstellerVorname = Projekt.ErstellerVorname,
                .ErstellAnrede = Projekt.ErstellAnrede,
                .ErstellEMail = Projekt.ErstellEMail,
                .ErstellTelefon = Projekt.ErstellTelefon,
                .ErstellTitel = Projekt.ErstellTitel,
                .GeaendertDatum = Projekt.GeaendertDatum,
                .GeaendertFirma = Projekt.GeaendertFirma,
                .GeaendertNachname = Projekt.GeaendertNachname,
                .GeaendertVorname = Projekt.GeaendertVorname,
                .GeaendertAnrede = Projekt.GeaendertAnrede,
                .GeaendertEMail = Projekt.GeaendertEMail,
                .GeaendertTelefon = Projekt.GeaendertTelefon,
                .GeaendertTitel = Projekt.GeaendertTitel}
        End Function

        ''' <summary>
        ''' Returns the stored list itself, so any change the caller makes also shows up in this
        ''' object.
        ''' </summary>
        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            Return Regelstrecken
        End Function

    End Class

End Namespace
