Imports NORROVIO.DriveControl.Entities

Namespace Comparer
''' <summary>
''' Orders countries by their German or English name, as chosen in the constructor.
''' </summary>
Public Class LandDeutschEnglischComparer
    Implements IComparer(Of Land)

    Private ReadOnly _sprache As Sprache

    Public Sub New(sprache As Sprache)
        _sprache = sprache
    End Sub

    Public Function Compare(x As Land, y As Land) As Integer Implements IComparer(Of Land).Compare
        If _sprache = Sprache.Englisch Then
            Return String.Compare(x?.Englisch, y?.Englisch, StringComparison.CurrentCulture)
        End If
        Return String.Compare(x?.Deutsch, y?.Deutsch, StringComparison.CurrentCulture)
    End Function
End Class
End Namespace
