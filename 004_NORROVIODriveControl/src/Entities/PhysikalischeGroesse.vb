' Describes one physical quantity entry: a Short identifier, a type text, a display text with the
' language code it belongs to, and a Relevant flag. It is a plain property bag with no behavior.
Namespace Entities
Public Class PhysikalischeGroesse

    ''' <summary>
    ''' Short limits identifiers to the range -32768 to 32767.
    ''' </summary>
    Private _PhysikalischeGroessenID As Short
    Public Property PhysikalischeGroessenID() As Short
        Get
            Return _PhysikalischeGroessenID
        End Get
        Set(ByVal value As Short)
            _PhysikalischeGroessenID = value
        End Set
    End Property

    Private _PhysikalischerTyp As String
    Public Property PhysikalischerTyp() As String
        Get
            Return _PhysikalischerTyp
        End Get
        Set(ByVal value As String)
            _PhysikalischerTyp = value
        End Set
    End Property

    Private _Bezeichnung As String
    Public Property Bezeichnung() As String
        Get
            Return _Bezeichnung
        End Get
        Set(ByVal value As String)
            _Bezeichnung = value
        End Set
    End Property

    Private _LanguageCode As String
    Public Property LanguageCode() As String
        Get
            Return _LanguageCode
        End Get
        Set(ByVal value As String)
            _LanguageCode = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False, so an entry built without setting it reads as not relevant.
    ''' </summary>
    Private _Relevant As Boolean
    Public Property Relevant() As Boolean
        Get
            Return _Relevant
        End Get
        Set(ByVal value As Boolean)
            _Relevant = value
        End Set
    End Property

End Class
End Namespace
