' Holds one name/value pair that an Element keeps among its Members. Its Key ATTRIBUTE is how
' Element's lookup tells these apart from child parts. Fill parses "NAME;value" text and
' uppercases the name, so lookups that uppercase the requested name match any casing. The indexer
' reads VALUE, NAME and KEY in any case but writes only VALUE.
Namespace Mime

Public Class Attribute : Inherits Element : Implements DOM.IAttribute

    Private mstrName As String
    Private mstrValue As String

    Public Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property Name() As String Implements DOM.IAttribute.Name
        Get
            Name = mstrName
        End Get
    End Property

    Public Overrides Property Value() As String
        Get
            Value = mstrValue
        End Get
        Set(ByVal Value As String)
            mstrValue = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Key() As String
        Get
            Key = "ATTRIBUTE"
        End Get
    End Property

    Default Public Overrides Property Attributes(ByVal pstrAttribute As String) As String
        Get
            Select Case pstrAttribute.ToUpper
            Case "VALUE"
                Attributes = Value
            Case "NAME"
                Attributes = Name
            Case "KEY"
                Attributes = Key
            End Select
        End Get
        Set(ByVal Value As String)
            Select Case pstrAttribute.ToUpper
            Case "VALUE" : mstrValue = Value
            End Select
        End Set
    End Property

    Public Overrides Sub Fill(ByVal pstrContent As String)

        Dim intSemiColon As Integer
        intSemiColon = pstrContent.IndexOf(";")
        ' Splits at the first semicolon only, so "Content-Type;a;b" gives name CONTENT-TYPE and
        ' value "a;b"; a semicolon at index 0 is not treated as a separator.
        If intSemiColon > 0 Then
            mstrName = pstrContent.Substring(0, intSemiColon).ToUpper
            mstrValue = pstrContent.Substring(intSemiColon + 1)
        Else
            mstrName = pstrContent.ToUpper
            mstrValue = ""
        End If

    End Sub

End Class

End Namespace
