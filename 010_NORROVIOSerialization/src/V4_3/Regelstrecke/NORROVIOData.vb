' Represents a version 4.3 Regelstrecke file, with extension rsdx, that holds one Projekt and a
' list of Regelstrecke objects. It upgrades from the V4_2 file type through its generic base
' class. GetRegelstrecken serves IRegelstreckenNorrovioData, and GetDeserializedProjekt turns the
' stored project data into a DriveControl.Entities.Projekt.
Imports NORROVIO.DriveControl.Entities

Namespace V4_3.Regelstrecke

    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_2.Regelstrecke.NORROVIOData)
        Implements IRegelstreckenNorrovioData

        Public Overrides ReadOnly Property FileExtension As String
            Get
                ' The extension is returned as a constant on every call, and as a read-only
                ' property it is not serialized.
                Return "rsdx"
            End Get
        End Property

        ''' <summary>
        ''' Starts with an empty list and a new Projekt, so both properties are non-null until a
        ''' setter assigns Nothing.
        ''' </summary>
        Public Sub New()
            Me.New(New List(Of Regelstrecke), New Projekt)
        End Sub

        Public Sub New(ByVal regelstrecken As List(Of Regelstrecke), ByVal projekt As Projekt)
            Me.Projekt = projekt
            Me.Regelstrecken = regelstrecken
        End Sub

        Private _Projekt As Projekt
        Public Property Projekt() As Projekt
            Get
                Return Me._Projekt
            End Get
            Set(ByVal Value As Projekt)
                Me._Projekt = Value
            End Set
        End Property

        Private _Regelstrecken As List(Of Regelstrecke)
        Public Property Regelstrecken() As List(Of Regelstrecke)
            Get
                Return Me._Regelstrecken
            End Get
            Set(ByVal Value As List(Of Regelstrecke))
                Me._Regelstrecken = Value
            End Set
        End Property

        ''' <summary>
        ''' Needs Projekt to be set; if it is Nothing, the first access throws a
        ''' NullReferenceException.
        ''' </summary>
        Public Function GetDeserializedProjekt() As DriveControl.Entities.Projekt
            ' The missing first name is patched in the stored Projekt itself, not only in the
            ' result. For example, an empty ErstellerVorname becomes "?" here, and that "?"
            ' remains in this object if it is written out again.
            If String.IsNullOrEmpty(Me.Projekt.ErstellerVorname) Then
                Me.Projekt.ErstellerVorname = "?"
            End If
            ' Copies the creation and change fields one by one into a new object. Any field added
            ' to either Projekt type must be added here too, or it is silently lost.
            Return New DriveControl.Entities.Projekt With {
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
                .GeaendertTitel = Me.Projekt.GeaendertTitel
            }
        End Function

        ''' <summary>
        ''' Returns the live list, not a copy, so changes made through the list are visible in this
        ''' object. The result is Nothing if Regelstrecken was set to Nothing.
        ''' </summary>
        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            Return Me.Regelstrecken
        End Function
    End Class

End Namespace
