' Holds creator and modifier metadata for a project and declares V4_3.Projekt as the type it
' upgrades from.
Namespace V4_4
Public Class Projekt
    Inherits UpgradableEntity


    '---------- Controls + Properties ----------

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Upgrading older data into this class starts from V4_3.Projekt.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type

        Return GetType(V4_3.Projekt)

    End Function

    '---------- Controls + Properties ----------


    Public Property ErstellerNachname As String
    Public Property ErstellerVorname As String
    Public Property ErstellerFirma As String
    Public Property ErstellDatum As Date
    Public Property ErstellAnrede As String
    Public Property ErstellTitel As String
    Public Property ErstellTelefon As String
    Public Property ErstellEMail As String

    ''' <summary>
    ''' The Geaendert block mirrors the eight Erstell fields one for one; Date properties that are
    ''' never set keep Date.MinValue.
    ''' </summary>
    Public Property GeaendertNachname As String
    Public Property GeaendertVorname As String
    Public Property GeaendertFirma As String
    Public Property GeaendertDatum As Date
    Public Property GeaendertAnrede As String
    Public Property GeaendertTitel As String
    Public Property GeaendertTelefon As String
    Public Property GeaendertEMail As String


End Class
End Namespace
