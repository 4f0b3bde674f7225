' Serves lookup lists for selection controls, reading languages, countries, states, area codes and
' industries through Dapper on the shared DataFactory connection. Countries, states, area codes
' and industries are cached in fields after their first query, while languages are queried again
' on every call. The language-specific variants first take the base list. They then run one
' Translations query per item, using a language name as the column and the item's code as the row,
' write the scalar into a display property and sort by it.
Imports Dapper
Imports NORROVIO.DriveControl.Comparer
Imports Nova.Utility

Namespace Repositories
  Public Class DropDownsRepository

    Private ReadOnly _dataFactory As DataFactory
    Private _laender As List(Of Entities.Land)
    Private _staaten As List(Of Entities.LandesStaat)
    Private _areacodes As List(Of Entities.LandesAreacode)
    Private _branchen As List(Of Entities.Branche)

    Public Sub New(dataFactory As DataFactory)
      _dataFactory = dataFactory
    End Sub

    ''' <summary>
    ''' Keeps only letters, digits and underscores so the value can be spliced in as a column name,
    ''' e.g. "de-DE" becomes "deDE"; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlName(name As String) As String
      Return New String(If(name, String.Empty).Where(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c).ToArray())
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
      Return Convert.ToString(value).Replace("'", "''")
    End Function

    Public Function GetLanguages() As List(Of Entities.Language)
      Return _dataFactory.Connection.Query(Of Entities.Language)("SELECT * FROM Languages ORDER BY Sort").ToList()
    End Function

    ''' <summary>
    ''' Names every language in the one requested language: the column comes from the argument and
    ''' each row from the language's SprachCode, and the result is sorted by the translated text.
    ''' </summary>
    Public Function GetLanguages(twoLetterIsoLanguageName As String) As List(Of Entities.Language)
      Dim languages As List(Of Entities.Language) = GetLanguages()
      For Each language As Entities.Language In languages
        Dim query = $"SELECT {SqlName(twoLetterIsoLanguageName)} FROM Translations
                            WHERE Translations.LanguageCode = '{SqlText(language.SprachCode)}';"
        language.SprachabhängigeBezeichnung = _dataFactory.Executer(query).ToString()
      Next
      Return languages.OrderBy(Function(language) language.SprachabhängigeBezeichnung).ToList()
    End Function

    ''' <summary>
    ''' Unlike the overload above, the column is each language's own LngID, so every language is
    ''' named in its own language before sorting.
    ''' </summary>
    Public Function GetLanguagesSprachabhängig() As List(Of Entities.Language)
      Dim languages As List(Of Entities.Language) = GetLanguages()
      For Each language As Entities.Language In languages
        Dim query As String = $"SELECT {SqlName(language.LngID)} FROM Translations
                            WHERE Translations.LanguageCode = '{SqlText(language.SprachCode)}';"

        language.SprachabhängigeBezeichnung = _dataFactory.Executer(query).ToString()
      Next
      Return languages.OrderBy(Function(language) language.SprachabhängigeBezeichnung).ToList()
    End Function

    ''' <summary>
    ''' Compares LngID with the upper-cased argument, so "de" needs exactly one row with LngID DE;
    ''' Single throws when none or several match.
    ''' </summary>
    Public Function GetLanguage(twoLetterIsoLanguageName As String) As Entities.Language
      Return GetLanguages().Single(Function(l) l.LngID = twoLetterIsoLanguageName.ToUpper())
    End Function

    ''' <summary>
    ''' neuEinlesen forces a reload. The list is re-sorted in place on every call, even when cached,
    ''' so a list returned earlier is reordered too.
    ''' </summary>
    Public Function GetLaender(neuEinlesen As Boolean, orderBy As Entities.Sprache) As List(Of Entities.Land)
      If _laender Is Nothing OrElse neuEinlesen = True Then
        _laender = _dataFactory.Connection.Query(Of Entities.Land)("SELECT * FROM LaenderListe").ToList()
      End If
      _laender.Sort(New LandDeutschEnglischComparer(orderBy))
      Return _laender
    End Function

    Public Function GetBranchen() As List(Of Entities.Branche)
      If _branchen Is Nothing Then
        _branchen = _dataFactory.Connection.Query(Of Entities.Branche)("SELECT * FROM Branchen ORDER BY BranchenID").ToList()
      End If

      Return _branchen
    End Function

    ''' <summary>
    ''' Writes the translation into Branche on the cached objects themselves, so later calls to
    ''' GetBranchen() return the last translated texts, still in BranchenID order.
    ''' </summary>
    Public Function GetBranchen(twoLetterIsoLanguageName As String) As List(Of Entities.Branche)
      Dim branchen As List(Of Entities.Branche) = GetBranchen()
      For Each branche As Entities.Branche In branchen
        Dim query = $"SELECT {SqlName(twoLetterIsoLanguageName)} FROM Translations
                            WHERE Translations.LanguageCode = '{SqlText(branche.BrancheLngCode)}';"
        branche.Branche = _dataFactory.Executer(query).ToString()
      Next
      Return branchen.OrderBy(Function(branche) branche.Branche).ToList()
    End Function

    Public Function GetStaaten() As List(Of Entities.LandesStaat)
      If _staaten Is Nothing Then
        _staaten = _dataFactory.Connection.Query(Of Entities.LandesStaat)("SELECT * FROM LaenderStaaten ORDER BY Staat").ToList()
      End If

      Return _staaten
    End Function

    ''' <summary>
    ''' Filters the cached states by country and keeps their Staat order; GetLandesAreacodes works
    ''' the same way on area codes.
    ''' </summary>
    Public Function GetLandesStaaten(landId As Integer) As List(Of Entities.LandesStaat)
      Return GetStaaten().Where(Function(l) l.LandID = landId).ToList()
    End Function

    Public Function GetAreacodes() As List(Of Entities.LandesAreacode)
      If _areacodes Is Nothing Then
        _areacodes = _dataFactory.Connection.Query(Of Entities.LandesAreacode)("SELECT * FROM LaenderAreacode ORDER BY Areacode").ToList()
      End If

      Return _areacodes
    End Function

    Public Function GetLandesAreacodes(landId As Integer) As List(Of Entities.LandesAreacode)
      Return GetAreacodes().Where(Function(l) l.LandID = landId).ToList()
    End Function

  End Class
End Namespace
