' Stores authorship metadata for a project as two parallel groups of eight properties, one for the
' creator and one for the last change. Each group holds last name, first name, company, date,
' salutation, title, phone and e-mail. Each property is an independent get/set over its own field,
' so updating the change group never touches the creator group. Nothing keeps the two groups
' consistent.
Namespace Entities
Public Class Projekt

    ''' <summary>
    ''' The creator group mixes prefixes: names and company use Ersteller, while date, salutation,
    ''' title, phone and e-mail use Erstell. Searches by prefix must cover both spellings.
    ''' </summary>
    Private _ErstellerNachname As String
    Public Property ErstellerNachname() As String
        Get
            Return _ErstellerNachname
        End Get
        Set(ByVal value As String)
            _ErstellerNachname = value
        End Set
    End Property

    Private _ErstellerVorname As String
    Public Property ErstellerVorname() As String
        Get
            Return _ErstellerVorname
        End Get
        Set(ByVal value As String)
            _ErstellerVorname = value
        End Set
    End Property

    Private _ErstellerFirma As String
    Public Property ErstellerFirma() As String
        Get
            Return _ErstellerFirma
        End Get
        Set(ByVal value As String)
            _ErstellerFirma = value
        End Set
    End Property

    ''' <summary>
    ''' Date is a value type, so an unset creation date reads as Date.MinValue rather than Nothing.
    ''' Code that tests for an unset date must compare against that value.
    ''' </summary>
    Private _ErstellDatum As Date
    Public Property ErstellDatum() As Date
        Get
            Return _ErstellDatum
        End Get
        Set(ByVal value As Date)
            _ErstellDatum = value
        End Set
    End Property

    Private _ErstellAnrede As String
    Public Property ErstellAnrede() As String
        Get
            Return _ErstellAnrede
        End Get
        Set(ByVal value As String)
            _ErstellAnrede = value
        End Set
    End Property

    Private _ErstellTitel As String
    Public Property ErstellTitel() As String
        Get
            Return _ErstellTitel
        End Get
        Set(ByVal value As String)
            _ErstellTitel = value
        End Set
    End Property

    Private _ErstellTelefon As String
    Public Property ErstellTelefon() As String
        Get
            Return _ErstellTelefon
        End Get
        Set(ByVal value As String)
            _ErstellTelefon = value
        End Set
    End Property

    ''' <summary>
    ''' Strings such as the e-mail are stored as given, without format checks, and an unset one is
    ''' Nothing.
    ''' </summary>
    Private _ErstellEMail As String
    Public Property ErstellEMail() As String
        Get
            Return _ErstellEMail
        End Get
        Set(ByVal value As String)
            _ErstellEMail = value
        End Set
    End Property

    ''' <summary>
    ''' The change group mirrors the creator group field by field, but uses the single prefix
    ''' Geaendert throughout.
    ''' </summary>
    Private _GeaendertNachname As String
    Public Property GeaendertNachname() As String
        Get
            Return _GeaendertNachname
        End Get
        Set(ByVal value As String)
            _GeaendertNachname = value
        End Set
    End Property

    Private _GeaendertVorname As String
    Public Property GeaendertVorname() As String
        Get
            Return _GeaendertVorname
        End Get
        Set(ByVal value As String)
            _GeaendertVorname = value
        End Set
    End Property

    Private _GeaendertFirma As String
    Public Property GeaendertFirma() As String
        Get
            Return _GeaendertFirma
        End Get
        Set(ByVal value As String)
            _GeaendertFirma = value
        End Set
    End Property

    ''' <summary>
    ''' Like ErstellDatum, an unset change date reads as Date.MinValue. On a project whose change
    ''' date was never set, comparing the two dates shows the creation date as the later one.
    ''' </summary>
    Private _GeaendertDatum As Date
    Public Property GeaendertDatum() As Date
        Get
            Return _GeaendertDatum
        End Get
        Set(ByVal value As Date)
            _GeaendertDatum = value
        End Set
    End Property

    Private _GeaendertAnrede As String
    Public Property GeaendertAnrede() As String
        Get
            Return _GeaendertAnrede
        End Get
        Set(ByVal value As String)
            _GeaendertAnrede = value
        End Set
    End Property

    Private _GeaendertTitel As String
    Public Property GeaendertTitel() As String
        Get
            Return _GeaendertTitel
        End Get
        Set(ByVal value As String)
            _GeaendertTitel = value
        End Set
    End Property

    Private _GeaendertTelefon As String
    Public Property GeaendertTelefon() As String
        Get
            Return _GeaendertTelefon
        End Get
        Set(ByVal value As String)
            _GeaendertTelefon = value
        End Set
    End Property

    Private _GeaendertEMail As String
    Public Property GeaendertEMail() As String
        Get
            Return _GeaendertEMail
        End Get
        Set(ByVal value As String)
            _GeaendertEMail = value
        End Set
    End Property

End Class
End Namespace
