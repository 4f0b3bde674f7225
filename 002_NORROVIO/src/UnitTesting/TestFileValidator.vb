' Finds test files under a root folder, compares their stored results with ErgebnisseComparer, and
' can write test data back as XML. GetFiles lists files that carry the loader's single writable
' extension and wraps each file name in an otherwise empty comparison result.
' GetOrderedComparisonResults passes those names to the comparer and sorts what comes back.
Imports System.IO
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.RegelstreckenTest
Imports PELNOVAN.Tools.Extensions

Namespace UnitTesting
    Public Class TestFileValidator

        Public Event ProgressChanged As EventHandler(Of ComparisonProgressChangedEventArgs)

        Private ReadOnly _pfad As String
        Private WithEvents _ergebnisseComparer As ErgebnisseComparer

        Public Sub New(pfad As String)
            pfad.Check4ArgumentNullOrEmpty("pfad", "String must not be empty.")
            _pfad = pfad
            _ergebnisseComparer = New ErgebnisseComparer()
        End Sub

        Public Function GetOrderedComparisonResults() As IOrderedEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)
            ' ToArray completes the whole directory scan before comparing starts; sorting by file
            ' name and then Regelstrecke keeps each file's entries together.
            Return _ergebnisseComparer.Compare(GetFiles(SearchOption.AllDirectories).Select(Function(result) result.ErgebnisComparisonResult.Dateiname).ToArray()) _
                .OrderBy(Function(comparisonResult) comparisonResult.ErgebnisComparisonResult.Dateiname) _
                .ThenBy(Function(comparisonResult) comparisonResult.ErgebnisComparisonResult.Regelstrecke)
        End Function

        ''' <summary>
        ''' Keys are file paths. Each file is replaced entirely with XML built from its list of
        ''' tests, and WriteAllText creates the file if it is absent.
        ''' </summary>
        Public Sub UeberschreibeTestDateien(ergebnisComparisonResultsKomplett As Dictionary(Of String, IEnumerable(Of RegelstreckenTest)))
            For Each eintrag In ergebnisComparisonResultsKomplett
                Dim daten As New NORROVIOData(eintrag.Value.ToList())
                Dim xmlText As String = RegelstreckenTestLoader.Instance.ToXML(daten)
                File.WriteAllText(eintrag.Key, xmlText)
            Next
        End Sub

        ''' <summary>
        ''' Re-raises with Me as sender, so listeners see the validator rather than the internal
        ''' comparer.
        ''' </summary>
        Private Sub _ergebnisseComparer_ProgressChanged(sender As Object, e As ComparisonProgressChangedEventArgs) Handles _ergebnisseComparer.ProgressChanged
            RaiseEvent ProgressChanged(Me, e)
        End Sub

        Public Iterator Function GetFiles(Optional searchOption As SearchOption = SearchOption.AllDirectories) As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)
            ' Single() throws unless WritableFileExtensions holds exactly one element, and because
            ' this is an iterator the exception appears only when enumeration starts.
            For Each datei As String In Directory.EnumerateFiles(_pfad, String.Format("*{0}", RegelstreckenTestLoader.Instance.WritableFileExtensions.Single()), searchOption)
                ' Only Dateiname is needed here, because GetOrderedComparisonResults reads just
                ' that field from each result.
                Dim vergleich As New ErgebnisComparisonResult(datei, Nothing, Nothing, Nothing, False, Nothing)
                Yield New ErgebnisComparisonResultMitRegelstreckenTest() With {.ErgebnisComparisonResult = vergleich}
            Next
        End Function
    End Class
End Namespace
