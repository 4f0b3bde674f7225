' Shared helpers for web controls and request handling. One locates the page's ScriptManager and
' throws without it. Two others read the browser's Accept-Language list from the current
' HttpContext. Each language entry is cut at ';' to drop quality parameters, entries are tried in
' the order the browser sent them, and the first match wins.
Imports System.Web
Imports System.Globalization
Imports System.Web.UI

Public Class Tools

  Private Sub New()
    'Instanzierung verbieten
  End Sub

''' <summary>
''' Throws InvalidOperationException when the control is not on a page or the page has no
''' ScriptManager, so callers never receive Nothing.
''' </summary>
Public Shared Function GetScriptManager(ByVal pControl As Control) As System.Web.UI.ScriptManager
  If pControl.Page Is Nothing Then
    Throw New InvalidOperationException("Page cannot be null. Please ensure that this operation is being performed in the context of an ASP.NET request.")
  End If

  Dim scrmgr As System.Web.UI.ScriptManager = System.Web.UI.ScriptManager.GetCurrent(pControl.Page)

  If scrmgr Is Nothing Then
    Throw New InvalidOperationException(String.Format("The control with ID '{0}' requires a ScriptManager on the page. The ScriptManager must appear before any controls that need it.", pControl.ID))
  Else
    Return scrmgr
  End If

End Function


''' <summary>
''' Ermittelt eine Kultur auf Basis der UserLanguages
''' </summary>
''' <returns>International gültige Kultur  (de-de US-us)</returns>
Public Shared Function GetSpecificCultureFromUserLanguages() As CultureInfo
  If HttpContext.Current Is Nothing Then
    Throw New InvalidOperationException("Operation kann nur innerhalb eines ASP.NET Requests aufgerufen werden.")
  End If
  ' Returns Nothing both when the browser sent no languages and when none of them matches.
  If HttpContext.Current.Request.UserLanguages Is Nothing Then Return Nothing

  Dim intKSTelle As Integer
  Dim strTmp As String
  Dim culture As CultureInfo
  Dim cultures() As CultureInfo = CultureInfo.GetCultures(CultureTypes.SpecificCultures)

  For Each lang As String In HttpContext.Current.Request.UserLanguages
    intKSTelle = lang.IndexOf(";")
    If intKSTelle > -1 Then
      strTmp = lang.Substring(0, intKSTelle)
    Else
      strTmp = lang
    End If

    For Each culture In cultures
      ' Compares against the culture name, e.g. "de-DE"; a bare primary tag such as "de" matches
      ' no specific culture, and the next entry is tried.
      If String.Compare(strTmp, culture.ToString, StringComparison.InvariantCultureIgnoreCase) = 0 Then
        Return culture
      End If

    Next
  Next

  Return Nothing

End Function





Public Shared Function GetOptimalDefaultLanguage(ByVal plistSupportedLanguages As List(Of String)) As String
  If HttpContext.Current Is Nothing Then
    Throw New InvalidOperationException("Operation kann nur innerhalb eines ASP.NET Requests aufgerufen werden.")
  End If
  'UserLang - Begrenzung durch [;]
  'Mögliche Formate: 1. Language-Tag: de-DE
  ' 2. Primary-Tag de

  If plistSupportedLanguages Is Nothing OrElse plistSupportedLanguages.Count = 0 Then
    ' Also raised for an empty list, since index 0 serves as the fallback below.
    Throw New ArgumentNullException("plistSupportedLanguages", "[plistSupportedLanguages] ist null oder enthält keine Elemente")
  End If

  Dim strTmp As String
  Dim strTmpPrimary As String
  Dim strResult As String
  Dim intKSTelle As Integer

  If HttpContext.Current.Request.UserLanguages Is Nothing Then Return plistSupportedLanguages(0)

  For Each lang As String In HttpContext.Current.Request.UserLanguages
    ' Reset each pass so a primary tag from an earlier entry is not retried for an entry without
    ' '-'.
    strTmpPrimary = Nothing

    intKSTelle = lang.IndexOf(";")
    If intKSTelle > -1 Then
      strTmp = lang.Substring(0, intKSTelle)
    Else
      strTmp = lang
    End If

    intKSTelle = strTmp.IndexOf("-")
    If intKSTelle > -1 Then
      strTmpPrimary = strTmp.Substring(0, intKSTelle)
    End If


    ' Example: "de-AT;q=0.8" with supported {"en","de"}: "de-AT" finds nothing, then its primary
    ' "de" returns "de".
    strResult = GetLanguage(strTmp, plistSupportedLanguages)
    If strResult IsNot Nothing Then Return strResult
    If strTmpPrimary IsNot Nothing Then
      strResult = GetLanguage(strTmpPrimary, plistSupportedLanguages)
      If strResult IsNot Nothing Then Return strResult
    End If

  Next

  Return plistSupportedLanguages(0)

End Function

Private Shared Function GetLanguage(ByVal pstrLanguage As String, ByVal plistSupportedLanguages As List(Of String)) As String
  For Each s As String In plistSupportedLanguages
    ' Returns the supported list's own spelling, not the browser's casing.
    If String.Compare(s, pstrLanguage, StringComparison.InvariantCultureIgnoreCase) = 0 Then Return s
  Next
  Return Nothing
End Function

End Class
