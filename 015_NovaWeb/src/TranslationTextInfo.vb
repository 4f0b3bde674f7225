''' <summary>
''' Holds a found translation text together with a flag marking it as a priority translation; both
''' are set once in the constructor and exposed only through read-only properties.
''' </summary>
Public Class TranslationTextInfo
    Public ReadOnly Property IsPrioTranslation() As Boolean
        Get
            Return _IsPrioTranslation
        End Get
    End Property
    Private _IsPrioTranslation As Boolean

    Public ReadOnly Property TranslationText() As String
        Get
            Return _TranslationText
        End Get
    End Property
    Private _TranslationText As String

    Public Sub New(ByVal isPrioTranslationText As Boolean, ByVal foundTranslationtext As String)
        _IsPrioTranslation = isPrioTranslationText
        _TranslationText = foundTranslationtext
    End Sub
End Class
