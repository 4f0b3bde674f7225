Namespace Utility
''' <summary>
''' Keeps one separator character for parsing and ToString. The default is '&amp;'.
''' </summary>
Public Class NameValueCollection
    Inherits System.Collections.Specialized.NameValueCollection

    Private mSeparator As Char

    Public ReadOnly Property Separator() As String
        Get
            Return mSeparator.ToString
        End Get
    End Property

    Public Sub New(ByVal pBaseCollection As System.Collections.Specialized.NameValueCollection)
        Add(pBaseCollection)
        ' The separator is inherited only from this type. Other collections get '&'.
        If TypeOf pBaseCollection Is NameValueCollection Then
            mSeparator = CChar(CType(pBaseCollection, NameValueCollection).Separator)
        Else
            mSeparator = "&"c
        End If
        mstrStringRepresentation = GetNameValueCollectionToString(Me, mSeparator)
    End Sub

    Friend Sub New()
        mSeparator = "&"c
    End Sub
    Public Sub New(ByVal pstrSource As String)
        Me.New(pstrSource, "&")
    End Sub


    Public Sub New(ByVal pstrSource As String, ByVal pstrSeparator As String)
        mSeparator = CChar(pstrSeparator)
        Add(GetNameValueCollectionFromString(pstrSource, mSeparator))
        ' Keeps the source text unchanged. ToString rebuilds from the entries instead.
        mstrStringRepresentation = pstrSource
    End Sub

    Overrides Function ToString() As String
        Return GetNameValueCollectionToString(Me, mSeparator)
    End Function

    Public Overridable Function Copy() As NameValueCollection
        Return New NameValueCollection(Me)
    End Function

    Private mstrStringRepresentation As String


    ''' <summary>
    ''' Fügt die Eigenschaften der Abfrage hinzu, entfernt sie oder ändert sie
    ''' </summary>
    ''' <param name="pstrKey">Die zu ändernde oder hinzuzufügende Eigenschaft</param>
    ''' <param name="pstrValue">Der neue Wert der Eigenschaft. Ein leerer String entfernt die 
    '''   Eigenschaft.
    ''' </param>
    Public Sub Modify(ByVal pstrKey As String, ByVal pstrValue As String)
        ' pstrValue must not be Nothing. An empty value removes the key.
        If pstrValue.Length = 0 Then
            If Me.Item(pstrKey) IsNot Nothing Then
                Me.Remove(pstrKey)
            End If
        Else
            Me.Set(pstrKey, pstrValue)
        End If
    End Sub

    ''' <summary>
    ''' Gibt eine modifizierte Kopie zurück
    ''' </summary>
    ''' <param name="pstrKey">Der Schlüssel (?Schlüssel=)</param>
    ''' <param name="pstrValue">Der Wert</param>
    ''' <returns>Die modifizierte Kopie</returns>
    Public Function ModifiedCopy(ByVal pstrKey As String, ByVal pstrValue As String) As NameValueCollection
        ' Works on a copy, so this instance stays unchanged.
        Dim nvcQueryString As NameValueCollection = Copy()
        nvcQueryString.Modify(pstrKey, pstrValue)
        Return nvcQueryString
    End Function

    Private Function GetNameValueCollectionToString(ByRef pNVC As System.Collections.Specialized.NameValueCollection, ByVal pSeparator As Char) As String
        Dim Keys As String
        Dim Rez As String = ""
        With pNVC
            For Each Keys In .Keys
                If Rez.Length > 0 Then Rez += pSeparator
                ' Item joins several values for one key with commas. Nothing is URL-encoded. For
                ' example, entries a=1 and b=2 give "a=1&b=2".
                Rez += Keys + "=" + .Item(Keys)
            Next
        End With
        Return Rez
    End Function

    Private Function GetNameValueCollectionFromString(ByVal pstrString As String, ByVal pSeparator As Char) As NameValueCollection
        Dim Rez As New NameValueCollection
        Dim intIndex As Integer
        Dim lstrKey As String
        Dim lstrValue As String
        Dim lstrPart As String
        pstrString = If(pstrString, "")
        If pstrString.Length > 0 Then
            'Nur wenn es auch Einträge gibt
            If pstrString.IndexOf("?") = 0 Then pstrString = pstrString.Substring(1)
            For Each lstrPart In pstrString.Split(pSeparator)
                intIndex = lstrPart.IndexOf("=")
                If intIndex <> -1 Then
                    'Es gibt ein Equal im Suchbereich
                    If intIndex = 0 Then
                        'erste Position: Es gibt keinen Key
                        lstrKey = ""
                        lstrValue = lstrPart.Substring(intIndex + 1)
                    Else
                        'not first Position: Es gibt einen Key und einen Value
                        lstrKey = lstrPart.Substring(0, intIndex)
                        ' Splits at the first '=', so "a=b=c" gives key a with value "b=c".
                        lstrValue = lstrPart.Substring(intIndex + 1)
                    End If
                Else
                    'kein equal im suchstring
                    If lstrPart.Length = 0 Then Continue For
                    lstrKey = lstrPart
                    lstrValue = ""
                End If
                ' Key and value are trimmed. A repeated key adds another value instead of
                ' replacing the first.
                Rez.Add(lstrKey.Trim(), lstrValue.Trim())
            Next
        End If
        Return Rez
    End Function
End Class
End Namespace
