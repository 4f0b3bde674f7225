' Holds one setting's key and value; Configuration's reader creates it with only the key and
' assigns Value only when the setting is found in the section.
Namespace Configuration
Public Class ConfigurationElement

#Region "members"

    Private mstrKey As String
    Private mstrValue As String

#End Region
#Region "methods"

    Public Sub New(ByVal pstrKey As String)
        Me.New(pstrKey, Nothing)
    End Sub
    Public Sub New(ByVal pstrKey As String, ByVal pstrValue As String)
        mstrKey = pstrKey
        mstrValue = pstrValue
    End Sub

#End Region
#Region "properties"

    ReadOnly Property Key() As String
        Get
            Return mstrKey
        End Get
    End Property
    Property Value() As String
        Get
            Return mstrValue
        End Get
        Set(ByVal value As String)
            mstrValue = value
        End Set
    End Property
    ''' <summary>
    ''' True for any non-Nothing value, including an empty string; the one-argument constructor
    ''' leaves it False until Value is set.
    ''' </summary>
    ReadOnly Property Exists() As Boolean
        Get
            Return (mstrValue IsNot Nothing)
        End Get
    End Property

#End Region
End Class
End Namespace
