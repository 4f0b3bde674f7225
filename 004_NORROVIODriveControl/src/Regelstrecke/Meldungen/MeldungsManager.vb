' Stores messages per controlled-system GUID in a shared dictionary, and AktuelleRegelstreckenGUID
' selects which list Meldungen reads and writes. The Obsolete attribute has its error flag set, so
' any reference to the class is a compile-time error, and its text points to IMeldungenProvider.
' Adding a message builds a Meldung, which throws for an unknown code.
Imports System.Linq.Expressions

Namespace Regelstrecke.Meldungen
<Obsolete("Der Meldungsmanager ist nicht mehr zu verwenden. Stattdessen mittels dem Interface IMeldungenProvider arbeiten. ", True)>
Public Class MeldungsManager

#Region "Variablen"
    Private Shared _meldungen As Dictionary(Of Guid, List(Of Meldung)) = New Dictionary(Of Guid, List(Of Meldung))
    Private Shared _produktschlüssel As String

#End Region

#Region "Properties"

    Public Shared Property AktuelleRegelstreckenGUID As Guid

    ''' <summary>
    ''' Reading or writing first creates an empty list for the current GUID, which is Guid.Empty
    ''' until set, so access never fails on an unknown key.
    ''' </summary>
    Public Shared Property Meldungen As List(Of Meldung)
        Get
            CheckRegelstreckenGuid()
            Return _meldungen(AktuelleRegelstreckenGUID)
        End Get
        Private Set(value As List(Of Meldung))
            CheckRegelstreckenGuid()
            _meldungen(AktuelleRegelstreckenGUID) = value
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Shared Sub CheckRegelstreckenGuid()
        If Not _meldungen.ContainsKey(AktuelleRegelstreckenGUID) Then
            _meldungen.Add(AktuelleRegelstreckenGUID, New List(Of Meldung))
        End If
    End Sub
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' A code already in the current list is skipped, even when its parameters differ.
    ''' </summary>
    Public Shared Sub MeldungHinzufügen(ByVal meldungscode As String)
        If Not Meldungen.Any(Function(m) m.Meldungscode = meldungscode) Then
            Meldungen.Add(New Meldung(meldungscode))
        End If
    End Sub

    Public Shared Sub MeldungHinzufügen(ByVal meldungscode As String, ByVal parameter As IDictionary(Of String, Object))
        If Not Meldungen.Any(Function(m) m.Meldungscode = meldungscode) Then
            Meldungen.Add(New Meldung(meldungscode, parameter))
        End If
    End Sub


    Public Shared Sub Reset()
        Meldungen?.Clear()
    End Sub

    Public Shared Sub ResetAll()
        _meldungen = New Dictionary(Of Guid, List(Of Meldung))
    End Sub

    Public Shared Sub ClearPool(ByVal regelstreckenGuid As Guid)
        _meldungen.Remove(regelstreckenGuid)
    End Sub

#End Region

End Class
End Namespace
