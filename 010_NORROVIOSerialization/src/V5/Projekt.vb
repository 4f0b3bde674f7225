' Version 5 project record with creator and last-editor details: name, company, salutation, title,
' phone, e-mail and date. GetPreviousEntityType names the V4_4 Projekt as its predecessor.
Imports Nova.Tools
Imports NORROVIO.Serialization.V4_4

Namespace V5
    Public Class Projekt
        Inherits UpgradableEntity

        ''' <summary>
        ''' The returned type links this entity to its V4_4 counterpart for upgrading.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Projekt)
        End Function

        Public Property ErstellerNachname As String

        Public Property ErstellerVorname As String

        Public Property ErstellerFirma As String

        ''' <summary>
        ''' Date is a value type, so an unset ErstellDatum holds Date.MinValue rather than Nothing,
        ''' and the same holds for GeaendertDatum.
        ''' </summary>
        Public Property ErstellDatum As Date

        Public Property ErstellAnrede As String

        Public Property ErstellTitel As String

        Public Property ErstellTelefon As String

        Public Property ErstellEMail As String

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
