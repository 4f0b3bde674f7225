Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Text
Imports Nova.Extensions.StringFormat

Namespace Extensions
Public Module StringExtensions

    ''' <summary>
    ''' Hebt Zeichen auf, die einen String zu einem ungültigen XML-String machen
    ''' </summary>
    ''' <remarks>
    ''' Ampersand, Anführungszeichen, kleiner Zeichen, größer Zeichen,
    ''' Hochkomma sind in einem XML-String nicht einfach verwendbar
    ''' </remarks>
    <Extension()>
    Public Function ToValidXml(ByVal extendee As String, Optional noReplace As Boolean = False) As String

        ' noReplace deletes the five characters instead of escaping them.
        If noReplace Then
            Return extendee.
                Replace("&", "").
                Replace("""", "").
                Replace("'", "").
                Replace("<", "").
                Replace(">", "")
        Else
            ' & must be replaced first; otherwise the ampersands of the entities added afterwards
            ' would be escaped again, e.g. < would end as &amp;lt;.
            Return extendee.
                Replace("&", "&amp;").
                Replace("""", "&quot;").
                Replace("'", "&apos;").
                Replace("<", "&lt;").
                Replace(">", "&gt;")
        End If

    End Function

    ''' <summary>
    ''' Generiert einen Friendly Url aus dem übergebenen String
    ''' </summary>
    ''' <remarks>
    ''' Die in German String enthaltenen Umlaute etc. werden ersetzt.
    ''' Sonderzeichen werden entfernt
    ''' </remarks>
    <Extension()>
    Public Function ToFriendlyUrl(ByVal extendee As String) As String

        ' Spaces and commas become hyphens, and German umlauts and ß are spelled out in ASCII so
        ' they survive the filter below.
        Dim dictReplaces As New Dictionary(Of String, String) From {{" ", "-"},
                                                                    {"ä", "ae"},
                                                                    {"Ä", "Ae"},
                                                                    {"ö", "oe"},
                                                                    {"Ö", "Oe"},
                                                                    {"ü", "ue"},
                                                                    {"Ü", "Ue"},
                                                                    {"ß", "ss"},
                                                                    {",", "-"}
                                                                    }

        Return extendee.ToFriendlyUrl(dictReplaces)

    End Function


    <Extension()>
    Public Function ToFriendlyUrl(ByVal extendee As String, replacements As IDictionary(Of String, String)) As String

        Dim friendlyUrlBuilder As New StringBuilder()
        ' Trimming first keeps leading and trailing spaces from turning into hyphens.
        extendee = extendee.Trim()
        ' Replacements run in the dictionary's enumeration order, each on the previous result, so
        ' overlapping keys depend on that order. They must run before the ASCII step, which would
        ' otherwise remove the umlauts.
        extendee = replacements.Aggregate(extendee, Function(current As String, replacement As KeyValuePair(Of String, String)) current.Replace(replacement.Key, replacement.Value))

        '23.02.2011 (Beginn): Problem bei String-Werten, die nicht im West-Europäischen Alphabet liegen.
        'Dieser String wird in Kyrillischem Alphabet (oder Russisch) kodiert und in UFT-8 zurückgegeben.
        'UTF-8 wird nicht direkt in String geschrieben, aber beim Serializzation fügt sich Fragezeichne ein und zerstört die weitere Bearbeitung.
        'Wenn Fragezeichen entfernt wird, geht der Teil einfach verloren.
        'Wir schlagen: ASCII zu hernehmen; es führt dazu, dass die betreffenden Adressen miteinander zusammenstoßen könnten:
        'Bsp.: "Цзю цзюаньжэн цун 4 улиц 8 домов 8 квартир" enthält 2 Fragezeichen. Nach dem Convert in ASCII ergibt sich: "?? ?? 4 ?????? 8 ???? 8 ????????", die nicht unterscheidbar sind.
        Dim bytCodes As Byte() = Text.Encoding.GetEncoding("Cyrillic").GetBytes(extendee)
        ' ASCII decoding turns every byte above 127 into a question mark, which IsFriendlyUrlChar
        ' then drops; only characters that come through as bytes below 128 remain.
        extendee = Text.Encoding.ASCII.GetString(bytCodes)
        '(Ende)

        For Each c As Char In extendee
            ' Case is kept; everything but ASCII letters, digits, hyphen and dot is removed.
            If IsFriendlyUrlChar(c) Then
                friendlyUrlBuilder.Append(c)
            End If
        Next

        extendee = friendlyUrlBuilder.ToString()

        ' Repeat until no pair is left, since one Replace pass turns three hyphens into two; e.g.
        ' "a, b" becomes "a--b" and then "a-b". Leading and trailing hyphens stay.
        While extendee.Contains("--")
            extendee = extendee.Replace("--", "-")
        End While

        Return extendee

    End Function

    Private Function IsFriendlyUrlChar(ByVal c As Char) As Boolean

        Select Case c
            Case "-"c
                Return True
            Case "."c
                Return True
            Case "0"c To "9"c
                Return True
            Case "A"c To "Z"c
                Return True
            Case "a"c To "z"c
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Converts the specified string, which represents an integer value, to the equivalent 32-bit signed integer.
    ''' <c>NULL</c> is returned if the string is <c>NULL</c> or empty.
    ''' </summary>
    ''' <param name="value">The string to be converted to a 32-bit signed integer.</param>
    ''' <returns>is a 32-bit signed integer equivalent to the numeric value or symbol specified in <paramref name="value"/>;
    ''' or <c>NULL</c> if <paramref name="value"/> is <c>NULL</c> or empty.</returns>
    ''' <seealso cref="Integer.Parse">VB.NET Integer.Parse Method</seealso>
    <Extension()>
    Public Function ToInt32(ByVal value As String) As Int32?

        ' Whitespace or non-numeric text throws FormatException, and values outside Int32 throw
        ' OverflowException; parsing uses the current culture.
        If String.IsNullOrEmpty(value) Then Return Nothing
        Return Int32.Parse(value)

    End Function

    ''' <summary>
    ''' Converts the string representation of a number to its Decimal equivalent.
    ''' <c>NULL</c> is returned if the string is <c>NULL</c> or <see cref="String.Empty" />.
    ''' </summary>
    ''' <param name="value">The string representation of the number to convert.</param>
    ''' <returns>The converted number or <c>NULL</c> if <paramref name="value" /> is <c>NULL</c> or <see cref="String.Empty" />.</returns>
    <Extension()>
    Public Function ToDecimal(ByVal value As String) As Decimal?

        If String.IsNullOrEmpty(value) Then Return Nothing
        ' Parses with the current culture and Number style, so "1,5" is 1.5 under a German culture
        ' but 15 under an English one.
        Return Decimal.Parse(value)

    End Function

    ''' <summary>
    ''' Converts the specified string, which represents an empty value, to the <see cref="DBNull"/> value.
    ''' Any other string is returned unchanged.
    ''' </summary>
    ''' <param name="value">The string to be converted.</param>
    ''' <returns>Equivalent <see cref="DBNull"/> value or <paramref name="value"/> itself if it is not an empty string.</returns>
    <Extension()>
    Public Function ToDBValue(ByVal value As String) As Object

        ' Only Nothing and empty map to DBNull; whitespace strings are returned unchanged.
        If String.IsNullOrEmpty(value) Then Return DBNull.Value
        Return value

    End Function

    ''' <summary>
    ''' Retrieves if the specified string contains supplied substring based on provided comparsion options.
    ''' </summary>
    ''' <param name="originalValue">The string to check original value in.</param>
    ''' <param name="value">The string to seek.</param>
    ''' <param name="comparsion">One of the enumeration values that specifies the rules for the search.</param>
    ''' <returns>true if the value parameter occurs within this string, or if value is the empty string (""); otherwise, false.</returns>
    <Extension()>
    Public Function Contains(ByVal originalValue As String, ByVal value As String, ByVal comparsion As StringComparison) As Boolean

        ' An empty value is found at index 0, so it gives true; a Nothing originalValue throws.
        Return originalValue.IndexOf(value, comparsion) >= 0

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <param name="currentCulture">Current culture information to check date and time separators in.</param>
    ''' <returns>true if string contains date and time separators; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Function IsDateTime(ByVal stringValue As String, ByVal currentCulture As CultureInfo) As Boolean

        ' Only looks for the culture's separators and never parses, e.g. under a German culture
        ' "3.14" counts as a date only.
        Return stringValue.Contains(currentCulture.DateTimeFormat.DateSeparator) AndAlso stringValue.Contains(currentCulture.DateTimeFormat.TimeSeparator)

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <returns>true if string contains date and time separators; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Public Function IsDateTime(ByVal stringValue As String) As Boolean

        ' Uses the current thread culture, so the result can change with the user's settings.
        Return stringValue.IsDateTime(CultureInfo.CurrentCulture)

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value containing date part only.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <param name="currentCulture">Current culture information to check date and time separators in.</param>
    ''' <returns>true if string contains date separators only; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Public Function IsDateOnly(ByVal stringValue As String, ByVal currentCulture As CultureInfo) As Boolean

        ' Digits are not checked, so any text with the date separator and without the time
        ' separator qualifies.
        Return stringValue.Contains(currentCulture.DateTimeFormat.DateSeparator) AndAlso stringValue.Contains(currentCulture.DateTimeFormat.TimeSeparator) = False

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value containing date part only.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <returns>true if string contains date separators only; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Public Function IsDateOnly(ByVal stringValue As String) As Boolean

        Return stringValue.IsDateOnly(CultureInfo.CurrentCulture)

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value containing time part only.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <param name="currentCulture">Current culture information to check date and time separators in.</param>
    ''' <returns>true if string contains time separators only; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Public Function IsTimeOnly(ByVal stringValue As String, ByVal currentCulture As CultureInfo) As Boolean

        ' Likewise any text with the time separator and without the date separator qualifies,
        ' whatever else it contains.
        Return (stringValue.Contains(currentCulture.DateTimeFormat.DateSeparator) = False AndAlso stringValue.Contains(currentCulture.DateTimeFormat.TimeSeparator))

    End Function

    ''' <summary>
    ''' Retrieves if the string represents <see cref="System.DateTime"/> value containing time part only.
    ''' </summary>
    ''' <param name="stringValue">The string to check.</param>
    ''' <returns>true if string contains time separators only; false otherwise.</returns>
    ''' <seealso cref="CultureInfo.DateTimeFormat"/>
    <Extension()>
    Public Function IsTimeOnly(ByVal stringValue As String) As Boolean

        Return stringValue.IsTimeOnly(CultureInfo.CurrentCulture)

    End Function

    <Extension()>
    Public Function Format(value As String, source As Object) As String

        ' value is checked before splitting; source is passed to the expressions unchecked.
        If (value Is Nothing) Then
            Throw New ArgumentNullException("value")
        End If

        ' Each expression from SplitFormat is evaluated against source and the results are joined
        ' with no separator; a Nothing part adds nothing.
        Dim parts As String() = (From expression In StringFormat.Tools.SplitFormat(value)
                                  Select expression.Eval(source)).ToArray()

        Return String.Join("", parts)

    End Function

    <Extension()>
    Public Function Format(value As String, source As Dictionary(Of String, Object)) As String

        If (value Is Nothing) Then
            Throw New ArgumentNullException("value")
        End If

        Dim parts As String() = (From expression In StringFormat.Tools.SplitFormat(value)
                                  Select expression.Eval(source)).ToArray()

        Return String.Join("", parts)

    End Function

End Module
End Namespace
