' Shared helpers for a Windows desktop application. They convert between database values, DBNull
' and typed values, fill DataRow columns from text, and validate strings with regular expressions.
' They also format timestamps and simple HTML, handle files and per-user or all-users folders, and
' load shell icons. INI files, file extensions and placeholder paths are covered as well: INI
' values are read and written, extensions are mapped to MIME types, and %NAME% placeholders in
' paths are resolved. Most methods stand alone; the chains are ResolvePath through GetPlaceholders
' and AddDirSep, INI reads through StringFromBuffer and RemoveEmptyStrings, INI write failures
' through GetLastError and GetWin32ErrorMessage, icons through GetAssocIconHandle, and application
' data paths through GetExeVersion, SystemIsProfilable and GetWindowsDir. No mutable shared state
' is kept, so calls need no particular order.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports Nova.ApplicationUpdate.Utility
Imports System.Security.AccessControl
Imports System.Security.Cryptography
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Globalization

Public Class Tools

#Region "INI-Datei"
    ''' <summary>
    ''' Reads the calling thread's last Win32 error code directly; WriteIniFile calls it immediately
    ''' after a failed write, before any other API call.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetLastError")> _
    Private Shared Function GetLastError() As Int32
    End Function
    ''' <summary>
    ''' Called only by GetWin32ErrorMessage, which passes FORMAT_MESSAGE flags and a preallocated
    ''' string buffer; a zero return means no message text could be produced.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="FormatMessage")> _
    Private Shared Function FormatMessage(ByVal dwFlags As Integer, ByRef lpSource As IntPtr, ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, ByRef lpBuffer As String, ByVal nSize As Integer, ByRef Arguments As IntPtr) As Integer
    End Function


    ''' <summary>
    ''' The ANSI entry point fills a caller-supplied string buffer and returns the count of
    ''' characters copied, so callers pre-size the buffer with Space and cut the result at the first
    ''' null character via StringFromBuffer. A Nothing key name makes it list all key names of the
    ''' section instead, which ListIniKeys relies on.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Returns nonzero on success and zero on failure, and WriteIniFile reads the last error only
    ''' in the zero case. Under the Win32 contract a Nothing key removes the whole section and a
    ''' Nothing value removes the key.
    ''' </summary>
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lplFilename As String) As Int32

#End Region


#Region "Fields"
    Private Const mcMax_Size As Short = 255
#End Region
#Region "Controls / DB"
    Private Sub New()
        'verhindert das Generieren eines öffentlichen Konstruktors und das versehentliche erstellen von Instanzen der Klasse
    End Sub


    ''' <summary>
    ''' Prepares a string for a nullable database column: Nothing and the empty string both become
    ''' DBNull.Value, while every other string, including one made only of spaces, is returned
    ''' unchanged. ValToField uses it for nullable string columns.
    ''' </summary>
    Public Shared Function Str2N(ByVal Value As String) As Object
        If Value Is Nothing Then
            Return System.DBNull.Value
        Else
            If Value.Length = 0 Then
                Return System.DBNull.Value
            Else
                Return Value
            End If
        End If
    End Function
    ''' <summary>
    ''' Counterpart of Str2N for any value: DBNull.Value read from a row becomes Nothing and
    ''' everything else is handed back untouched, so callers can test the result with Is Nothing.
    ''' </summary>
    Public Shared Function N2Obj(ByVal value As Object) As Object
        If value Is System.DBNull.Value Then
            Return Nothing
        Else
            Return value
        End If
    End Function
    ''' <summary>
    ''' Turns a column value into text without failing on nulls: Nothing and DBNull give an empty
    ''' string, a Guid gives its default hyphenated form, and a byte array is decoded with the
    ''' system's default ANSI code page.
    ''' </summary>
    Public Shared Function N2Str(ByVal Value As Object) As String
        If Value Is Nothing Then
            Return ""
        Else
            If TypeOf Value Is DBNull Then
                Return ""
            Else
                If TypeOf Value Is Guid Then
                    Return CType(Value, Guid).ToString
                Else
                    If TypeOf Value Is Byte() Then
                        Return System.Text.Encoding.Default.GetString(CType(Value, Byte()))
                    Else
                        ' Remaining values go through CStr, so numbers and dates follow the
                        ' current culture, and types with no string conversion throw
                        ' InvalidCastException.
                        Return CStr(Value)
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Nothing and DBNull give 0. Other values pass through Val, which reads only the leading
    ''' numeric part with a dot as decimal separator, and CInt then rounds half to even: "12abc"
    ''' gives 12, "abc" gives 0, "2.5" gives 2 and "3.5" gives 4.
    ''' </summary>
    Public Shared Function N2Int(ByVal Value As Object) As Integer
        If Value Is Nothing Then Return 0
        If IsDBNull(Value) Then
            Return 0
        Else
            Return CInt(Val(Value))
        End If
    End Function

    ''' <summary>
    ''' Maps a column value to a flag: Nothing and DBNull give False, a Boolean is returned as is,
    ''' and anything else is read with Val, so "0" or "abc" give False while "1", "-1" or "2x" give
    ''' True.
    ''' </summary>
    Public Shared Function N2Bool(ByVal Value As Object) As Boolean
        If Value Is Nothing Then Return Nothing
        If IsDBNull(Value) Then
            Return 0
        Else
            If TypeOf Value Is Boolean Then Return CBool(Value)
            Return Val(Value) <> 0
        End If
    End Function

    ''' <summary>
    ''' Guid values are returned as is. Strings are first checked with IsValidGUID, so a malformed
    ''' or braced string yields Guid.Empty instead of a FormatException. Nothing and DBNull also
    ''' give Guid.Empty, and any other type throws NotImplementedException.
    ''' </summary>
    Public Shared Function N2Guid(ByVal Value As Object) As System.Guid
        If Value Is Nothing Then
            Return System.Guid.Empty
        Else
            If TypeOf Value Is Guid Then
                Return CType(Value, Guid)
            ElseIf TypeOf Value Is String Then
                If IsValidGUID(CType(Value, String)) Then
                    Return New Guid(CType(Value, String))
                Else
                    Return Guid.Empty
                End If
            ElseIf IsDBNull(Value) Then
                Return Guid.Empty
            Else
                Throw New NotImplementedException
            End If
        End If
    End Function
    ''' <summary>
    ''' Goes through N2Int, so the same Val parsing and rounding apply; Convert.ToInt16 then throws
    ''' OverflowException outside -32768 to 32767, for example for "40000".
    ''' </summary>
    Public Shared Function N2Short(ByVal Value As Object) As Short
        Return Convert.ToInt16(N2Int(Value))
    End Function
    ''' <summary>
    ''' Unlike N2Int, this uses a strict conversion: numeric values and fully numeric strings
    ''' convert, Nothing and DBNull give 0, and a string such as "12abc" throws InvalidCastException
    ''' instead of yielding 12.
    ''' </summary>
    Public Shared Function N2Lng(ByVal Value As Object) As Long
        If IsDBNull(Value) Then
            Return CType(0, Long)
        Else
            Return CType(Value, Long)
        End If
    End Function
    ''' <summary>
    ''' DBNull gives 0.0; everything else goes through Val, so parsing ignores the current culture:
    ''' "1.5" gives 1.5, but "1,5" stops at the comma and gives 1.
    ''' </summary>
    Public Shared Function N2Dbl(ByVal Value As Object) As Double
        If IsDBNull(Value) Then
            Return 0.0
        Else
            Return Val(Value)
        End If
    End Function
    ''' <summary>
    ''' DBNull gives 0. Other values use a strict Decimal conversion, so strings are parsed with the
    ''' current culture, unlike the culture-neutral Val used by N2Dbl. Non-numeric text throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Function N2Dec(ByVal Value As Object) As Decimal
        If IsDBNull(Value) Then
            Return CType(0.0, Decimal)
        Else
            Return CType(Value, Decimal)
        End If
    End Function

    ''' <summary>
    ''' Closes and disposes a connection and clears the caller's variable through the ByRef
    ''' parameter; Nothing is accepted and ignored.
    ''' </summary>
    Public Shared Sub TerminateConnection(ByRef pCon As System.Data.IDbConnection)
        Try
            If pCon IsNot Nothing Then
                ' The provider type is captured first because the variable is cleared before the
                ' pool is released, and afterwards there is no object left to test.
                Dim lblnOleDb As Boolean = TypeOf pCon Is OleDbConnection
                pCon.Close()
                pCon.Dispose()
                pCon = Nothing
                ' For OLE DB connections the provider's object pool is released as well, after
                ' this connection has been closed and disposed.
                If lblnOleDb Then OleDbConnection.ReleaseObjectPool()
            End If
        Catch ex As InvalidOperationException
            ' An InvalidOperationException from Close or Dispose is swallowed and the variable is
            ' still cleared; any other exception is tagged with this method's name in Source and
            ' rethrown.
            pCon = Nothing
            ex = Nothing
        Catch ex As Exception
            ex.Source = "NOVA.Tools.TerminateConnection"
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds a single-quoted date literal in day/month/year order with a 24-hour time; the
    ''' backslashes make the slashes and the space literal, so the culture's own date separator
    ''' never appears.
    ''' </summary>
    <Obsolete()> Public Shared Function SQLDatum(ByVal pDate As Date) As String
        Const mcstrFormat As String = "dd\/MM\/yyyy\ HH:mm:ss"
        Return "'" & Format(pDate, mcstrFormat) & "'"
    End Function

    ''' <summary>
    ''' Returns one page of rows in the order of the table's DefaultView, so the view's current sort
    ''' and filter decide what a page holds. Pages count from 1: page 3 with size 10 starts at view
    ''' index 20 and returns at most rows 20 to 29. Page 0 or below is clamped to the first page,
    ''' and a page past the end gives an empty array.
    ''' </summary>
    Public Shared Function GetPageRowSet(ByRef pTable As System.Data.DataTable, ByVal pPageNumber As Integer, ByVal pPageSize As Integer) As System.Data.DataRow()
        Dim lobjArrayList As New ArrayList()
        Dim lintStartRecord As Integer = (pPageNumber - 1) * pPageSize
        If lintStartRecord < 0 Then lintStartRecord = 0
        For lintIndex As Integer = lintStartRecord To pTable.DefaultView.Count - 1
            lobjArrayList.Add(pTable.DefaultView(lintIndex).Row)
            If lobjArrayList.Count >= pPageSize Then Exit For
        Next
        ' With no rows collected the upper bound is -1, which gives a zero-length array rather
        ' than Nothing.
        Dim larrRows(lobjArrayList.Count - 1) As System.Data.DataRow
        lobjArrayList.CopyTo(larrRows)
        Return larrRows
    End Function

#End Region
    ''' <summary>
    ''' Reads a property by name through component-model descriptors rather than plain reflection,
    ''' so properties supplied by a custom type descriptor are found too. The lookup is
    ''' case-sensitive, and an unknown name throws MissingFieldException naming the type and the
    ''' field.
    ''' </summary>
    Public Shared Function GetObjectProperty(ByVal pValue As Object, ByVal pstrField As String) As Object
        Dim lobjPropertyDescriptors As PropertyDescriptorCollection
        ' When the object's type passes the check against ICustomTypeDescriptor, the descriptors
        ' come from the object itself; otherwise they are taken from its type. A Nothing value
        ' fails here on GetType.
        If (New Reflector(pValue.GetType))(GetType(System.ComponentModel.ICustomTypeDescriptor)) Then
            lobjPropertyDescriptors = CType(pValue, System.ComponentModel.ICustomTypeDescriptor).GetProperties
        Else
            lobjPropertyDescriptors = System.ComponentModel.TypeDescriptor.GetProperties(pValue.GetType)
        End If
        Dim lobjPropertyDescriptor As PropertyDescriptor = lobjPropertyDescriptors.Find(pstrField, False)

        If lobjPropertyDescriptor Is Nothing Then
            Throw New MissingFieldException("Type [" & pValue.GetType.FullName & "] => Feld [" & pstrField & "]")
        Else
            Return lobjPropertyDescriptor.GetValue(pValue)
        End If
    End Function

    ''' <summary>
    ''' Covers thirteen DbType values; any other, such as AnsiString or Currency, leaves the Select
    ''' without a Return, so the function yields Nothing.
    ''' </summary>
    Public Shared Function GetTypeByDbType(ByVal pDbType As System.Data.DbType) As Type
        Select Case pDbType
            Case System.Data.DbType.String : Return GetType(String)
            Case System.Data.DbType.Int16 : Return GetType(Short)
            Case System.Data.DbType.Int32 : Return GetType(Integer)
            Case System.Data.DbType.Int64 : Return GetType(Long)
            Case System.Data.DbType.Double : Return GetType(Double)
            Case System.Data.DbType.Decimal : Return GetType(Decimal)
            Case System.Data.DbType.Single : Return GetType(Single)
            Case System.Data.DbType.Guid : Return GetType(System.Guid)
            Case System.Data.DbType.Boolean : Return GetType(Boolean)
            Case System.Data.DbType.Byte : Return GetType(Byte)
            Case System.Data.DbType.Binary : Return GetType(Byte())
            ' Date and DateTime map to the same CLR type, so a round trip through GetDbTypeByType
            ' turns DbType.Date into DbType.DateTime.
            Case System.Data.DbType.Date : Return GetType(Date)
            Case System.Data.DbType.DateTime : Return GetType(DateTime)
        End Select
    End Function

    ''' <summary>
    ''' Reverse of GetTypeByDbType, tested top to bottom with Select Case True. Short and Int16,
    ''' Integer and Int32, Long and Int64, Date and DateTime are the same CLR types, so each pair
    ''' lands on the first of its two cases. An unmapped type falls through and returns the enum's
    ''' zero value, DbType.AnsiString.
    ''' </summary>
    Public Shared Function GetDbTypeByType(ByVal pType As Type) As System.Data.DbType
        Select Case True
            Case pType.Equals(GetType(String)) : Return System.Data.DbType.String
            Case pType.Equals(GetType(Short)) : Return System.Data.DbType.Int16
            Case pType.Equals(GetType(Int16)) : Return System.Data.DbType.Int16
            Case pType.Equals(GetType(Integer)) : Return System.Data.DbType.Int32
            Case pType.Equals(GetType(Int32)) : Return System.Data.DbType.Int32
            Case pType.Equals(GetType(Long)) : Return System.Data.DbType.Int64
            Case pType.Equals(GetType(Int64)) : Return System.Data.DbType.Int64
            Case pType.Equals(GetType(Double)) : Return System.Data.DbType.Double
            Case pType.Equals(GetType(Decimal)) : Return System.Data.DbType.Decimal
            Case pType.Equals(GetType(Single)) : Return System.Data.DbType.Single
            Case pType.Equals(GetType(Guid)) : Return System.Data.DbType.Guid
            Case pType.Equals(GetType(Boolean)) : Return System.Data.DbType.Boolean
            Case pType.Equals(GetType(Byte)) : Return System.Data.DbType.Byte
            Case pType.Equals(GetType(Byte())) : Return System.Data.DbType.Binary
            Case pType.Equals(GetType(Date)) : Return System.Data.DbType.DateTime
            Case pType.Equals(GetType(DateTime)) : Return System.Data.DbType.DateTime
        End Select
    End Function
    ''' <summary>
    ''' Writes text into a DataRow field, converted according to the column's data type. The column
    ''' is looked up by name, so an unknown name leaves lobjColumn as Nothing and the first type
    ''' test throws.
    ''' </summary>
    Public Shared Sub ValToField(ByVal pRow As System.Data.DataRow, ByVal pstrFieldName As String, ByVal pstrValue As String)
        Dim lobjColumn As DataColumn = pRow.Table.Columns(pstrFieldName)
        Select Case True
            Case lobjColumn.DataType.Equals(GetType(String))

                'string-typen werden (optional) abgeschnitten
                If lobjColumn.MaxLength > -1 AndAlso pstrValue IsNot Nothing AndAlso _
                pstrValue.Length > lobjColumn.MaxLength Then
                    ' MaxLength is -1 when the column has no limit; otherwise longer text is cut
                    ' instead of being rejected by the row, so a limit of 5 turns "abcdefg" into
                    ' "abcde".
                    pstrValue = pstrValue.Substring(0, lobjColumn.MaxLength)
                End If
                'Versuchen str auf Null zu konvertieren (.net 2.0) funktioniert so nicht.
                If lobjColumn.AllowDBNull Then
                    ' Nullable columns store DBNull for Nothing or empty text via Str2N;
                    ' non-nullable columns keep the value as given.
                    pRow.Item(lobjColumn) = Tools.Str2N(pstrValue)
                Else
                    pRow.Item(lobjColumn) = pstrValue
                End If

            Case lobjColumn.DataType.Equals(GetType(Boolean))
                ' Numeric text is true when non-zero, so "0" gives False and "-1" gives True; any
                ' other text is true when non-empty, so even "no" gives True.
                If IsNumeric(pstrValue) Then
                    pRow.Item(lobjColumn) = (Val(pstrValue) <> 0)
                Else
                    pRow.Item(lobjColumn) = (pstrValue.Length > 0)
                End If

            Case lobjColumn.DataType.Equals(GetType(Date)) Or lobjColumn.DataType.Equals(GetType(DateTime))
                If pstrValue.Length = 0 Then
                    If lobjColumn.AllowDBNull Then
                        ' Empty text clears a nullable date column to DBNull.
                        pRow.Item(lobjColumn) = System.DBNull.Value
                    Else
                        pRow.Item(lobjColumn) = 0
                    End If
                Else
                    ' CDate parses with the current culture, so day and month order follow the
                    ' user's regional settings.
                    pRow.Item(lobjColumn) = CDate(pstrValue)
                End If
            Case Else
                ' Every other column type receives a Double from Val, so "12,5" is stored as 12
                ' and non-numeric text as 0; the column then converts the Double to its own type.
                pRow.Item(lobjColumn) = Val(pstrValue)
        End Select
    End Sub

    ''' <summary>
    ''' Treats two values as "no date": the one Date.FromOADate(0) produces and Date.MinValue. Any
    ''' other date reaches the end without a Return and yields False.
    ''' </summary>
    Public Shared Function IsEmptyDate(ByVal pDate As Date) As Boolean
        If pDate.Equals(Date.FromOADate(0)) Then Return True
        If pDate.Equals(Date.MinValue) Then Return True
    End Function

    ''' <summary>
    ''' Converts an empty date, as judged by IsEmptyDate, to DBNull.Value for writing to a database;
    ''' any other date is returned unchanged.
    ''' </summary>
    Public Shared Function Date2N(ByVal pDate As Date) As Object
        If IsEmptyDate(pDate) Then
            Return System.DBNull.Value
        Else
            Return pDate
        End If
    End Function
    <Obsolete("Alternative nova.types.DBDate() oder .ToString verwenden (JD: 16.05.08)")> _
    Public Shared Function N2Date(ByVal Value As Object) As Date
        If TypeOf Value Is Date Or TypeOf Value Is DateTime Then
            Return DateTime.Parse(CType(Value, String))
        Else
            ' Non-date values are read as an OLE Automation day number through N2Dbl, so DBNull
            ' gives the OLE base date and 1.5 gives noon one day after it.
            Return Date.FromOADate(N2Dbl(Value))
        End If
    End Function

    ''' <summary>
    ''' Case-insensitive regular-expression test; the pattern may match anywhere in the string
    ''' unless it carries its own ^ and $ anchors.
    ''' </summary>
    Public Shared Function IsValidForPattern(ByVal pstrCheckString As String, ByVal pstrPattern As String) As Boolean
        Return Regex.IsMatch(pstrCheckString, pstrPattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Checks the shape of a web address: a bracketed IP-like prefix or a host made of word
    ''' characters, hyphens and dots, then an optional slash and at most one further segment of the
    ''' same characters.
    ''' </summary>
    Public Shared Function IsValidInternetAddress(ByVal pstrCheckString As String, Optional ByVal pbIncludeProtocol As Boolean = False) As Boolean
        Const pstrWebPattern = "^http://((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)/?([\w-\.]+)?$"
        Dim lstrPattern As String = pstrWebPattern
        ' Without the protocol flag the scheme prefix is removed from the pattern, so only bare
        ' host strings pass; with it, the text must start with that prefix, compared
        ' case-insensitively.
        If Not pbIncludeProtocol Then lstrPattern = lstrPattern.Replace("http://", "")

        Return Regex.IsMatch(pstrCheckString, lstrPattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Accepts one or more addresses separated by semicolons and returns False as soon as one
    ''' fails. Each must match the mail pattern and then pass length checks on the whole address and
    ''' on its domain.
    ''' </summary>
    Public Shared Function IsValidEMailAddress(ByVal pstrCheckString As String, Optional ByVal pbIncludeProtocol As Boolean = False) As Boolean
        Const pstrMailPattern = "^mailto:([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)$"

        Dim lstrPattern As String = pstrMailPattern
        ' As in IsValidInternetAddress, the scheme prefix is removed from the pattern unless the
        ' caller asks for it.
        If Not pbIncludeProtocol Then lstrPattern = lstrPattern.Replace("mailto:", "")

        Dim lintPos As Integer
        Dim lstrDomain As String
        ' Parts are not trimmed, so a space after a semicolon or a trailing semicolon produces a
        ' part that fails the anchored pattern and makes the whole check False. Empty input yields
        ' one empty part and is also False.
        For Each pstrAddress As String In Split(pstrCheckString, ";")
            If Not Regex.IsMatch(pstrAddress, lstrPattern, RegexOptions.IgnoreCase) Then Return False
            'Mindestlänge von 7 stellen erspart wesentliche details später
            If pstrAddress.Length < 7 Then Return False
            lintPos = pstrAddress.IndexOf("@")
            'S.o. - Mindestlänge Domain 5
            lstrDomain = pstrAddress.Substring(lintPos + 1, pstrAddress.Length - lintPos - 1)
            If lstrDomain.Length < 5 Then Return False
            'Domainname muß nach min. zwei Zeichen ein Punkt folgen.
            If lstrDomain.IndexOf(".") = 0 Then Return False
            ' The first dot must sit at index 2 or later, and the last dot must have at least two
            ' characters after it. Domain "xy.ab" passes with its dot at 2 and 5 - 2 = 3, while
            ' "x.abc" fails on the dot position and "xyz.a" fails on the ending, since 5 - 3 = 2.
            If lstrDomain.IndexOf(".") < 2 Then Return False
            'Domainname muß nach Punkt min 2 Zeichen
            If (lstrDomain.Length - lstrDomain.LastIndexOf(".")) < 3 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Accepts only the bare 8-4-4-4-12 layout without braces or parentheses, in either case;
    ''' N2Guid uses it to decide whether a string may be passed to the Guid constructor.
    ''' </summary>
    Public Shared Function IsValidGUID(ByVal pstrCheckString As String) As Boolean
        Const pstrPattern As String = "^[A-Z0-9]{8}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{12}$"
        Return Regex.IsMatch(pstrCheckString, pstrPattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Compares the name, ignoring case, with every culture the framework knows, either as a full
    ''' culture name such as "de-DE" or as a two-letter language code such as "de". An empty name
    ''' matches the invariant culture, whose Name is empty, and Nothing throws on ToUpper.
    ''' </summary>
    Public Shared Function IsValidCulture(ByVal pstrName As String) As Boolean
        pstrName = pstrName.ToUpper()
        For Each lobjCulture As CultureInfo In CultureInfo.GetCultures(CultureTypes.AllCultures)
            If lobjCulture.Name.ToUpper.Equals(pstrName) Then Return True
            If lobjCulture.TwoLetterISOLanguageName.ToUpper.Equals(pstrName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Convenience overload that stamps the current local time.
    ''' </summary>
    Public Shared Function GetTimeStamp(Optional ByVal pstrDateTimeSeparator As String = "") As String
        Return GetTimeStamp(DateTime.Now, pstrDateTimeSeparator)
    End Function

    ''' <summary>
    ''' Builds a sortable stamp: four-digit year, two-digit month and day, the optional separator,
    ''' then hours, minutes and seconds in 24-hour form and the milliseconds padded to four digits.
    ''' A time of 09:05:03 with 45 ms contributes "0905030045" after the separator.
    ''' </summary>
    Public Shared Function GetTimeStamp(ByVal pDateTime As DateTime, Optional ByVal pstrDateTimeSeparator As String = "") As String
        Return _
        Format(pDateTime.Year, "0000") & _
        Format(pDateTime.Month, "00") & _
        Format(pDateTime.Day, "00") & _
        pstrDateTimeSeparator & _
        Format(pDateTime.Hour, "00") & _
        Format(pDateTime.Minute, "00") & _
        Format(pDateTime.Second, "00") & _
        Format(pDateTime.Millisecond, "0000")
    End Function

    ''' <summary>
    ''' Asks ColorTranslator to parse the text and reports whether that worked. Empty text is
    ''' rejected up front, and any parse failure, including a NullReferenceException for Nothing, is
    ''' caught, so the function falls through and returns False.
    ''' </summary>
    Public Shared Function IsValidHTMLColor(ByVal pstrColor As String) As Boolean
        Try
            If pstrColor.Length = 0 Then Return False
            ColorTranslator.FromHtml(pstrColor)
            Return True
        Catch ex As Exception
            ex = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Counts occurrences of pstrChar, which may be longer than one character. Each search restarts
    ''' one position after the previous hit, so overlapping matches count: "aa" occurs twice in
    ''' "aaa".
    ''' </summary>
    Public Shared Function CharCount(ByVal pstrIn As String, ByVal pstrChar As String) As Long
        Dim intFoundPos As Integer
        Dim lngCount As Long
        Do While intFoundPos > -1
            intFoundPos = pstrIn.IndexOf(pstrChar, intFoundPos)
            If intFoundPos = -1 Then Exit Do
            lngCount += 1
            intFoundPos += 1
        Loop
        Return lngCount
    End Function

    ''' <summary>
    ''' Returns the text between the first begin marker and the last end marker, so nested pairs
    ''' stay inside: for "f(a(b)c)" it returns "a(b)c". Nothing is returned when the begin marker is
    ''' missing or is the last character, or when no end marker follows it.
    ''' </summary>
    Public Shared Function GetPlaceholder(ByVal pstrCompleteString As String, Optional ByVal pstrBegin As String = "(", Optional ByVal pstrEnd As String = ")") As String
        Dim intBegin As Integer = InStr(1, pstrCompleteString, pstrBegin)
        Dim intEnd As Integer = InStrRev(pstrCompleteString, pstrEnd)
        If intBegin = 0 Or intBegin = Len(pstrCompleteString) Then Return Nothing
        If intEnd <= intBegin Then Return Nothing
        If intEnd = 0 Then
            Return Mid(pstrCompleteString, intBegin + 1)
        Else
            ' Positions are 1-based Mid offsets and assume one-character markers: for "x(ab)"
            ' begin is 2 and end is 5, so Mid takes 2 characters from position 3 and yields "ab".
            Return Mid(pstrCompleteString, intBegin + 1, intEnd - intBegin - 1)
        End If
    End Function

    ''' <summary>
    ''' Collects every marked name in order, unlike GetPlaceholder, which takes only the outermost
    ''' span; ResolvePath calls it with '%' as both markers.
    ''' </summary>
    Public Shared Function GetPlaceholders(ByVal pstrCompleteString As String, Optional ByVal pstrBegin As String = "(", Optional ByVal pstrEnd As String = ")") As String()
        Dim lregMatch As System.Text.RegularExpressions.Match
        Dim larrStrings As String()

        ' Each marker is prefixed with a backslash so one-character markers such as '(' or '%'
        ' match literally. Between the markers the pattern allows word characters, whitespace and
        ' '=', ':', '|' and '&'. For "%APP%\data\%CULTURE%" the matches are "%APP%" and
        ' "%CULTURE%", because the backslashes between them are not in the class.
        Dim lstrPattern As String = "\" & pstrBegin & "[\w|\=|\:|\||\&\s]+\" & pstrEnd
        Dim lobjRegEx As Regex = New Regex(lstrPattern)
        Dim lobjMatches As MatchCollection = lobjRegEx.Matches(pstrCompleteString)
        ' No matches gives an upper bound of -1 and thus an empty array, so callers can loop over
        ' the result without a null check.
        ReDim larrStrings(lobjMatches.Count - 1)

        For lintMatches As Integer = 0 To lobjMatches.Count - 1
            lregMatch = lobjMatches.Item(lintMatches)
            ' Markers are stripped by replacing every occurrence of them, giving "APP" and
            ' "CULTURE" in the example above.
            larrStrings(lintMatches) = lregMatch.Value.Replace(pstrBegin, "").Replace(pstrEnd, "")
        Next

        Return larrStrings

    End Function

    ''' <summary>
    ''' Measures the space the text needs in the given font family and size. A 1x1 bitmap supplies a
    ''' Graphics object without any window, and it is disposed in Finally whether measuring succeeds
    ''' or fails.
    ''' </summary>
    Public Shared Function GetTextSizeF(ByVal pstrText As String, Optional ByVal psngFontSize As Single = 8, Optional ByVal pstrFontFamily As String = "Arial") As SizeF
        Dim lobjBitmap As New Bitmap(1, 1)
        Try
            Return System.Drawing.Graphics.FromImage(lobjBitmap).MeasureString(pstrText, New System.Drawing.Font(pstrFontFamily, psngFontSize))
        Catch ex As Exception
            Throw
        Finally
            lobjBitmap.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Entfernt leere Strings aus einem als Array übergebenen String
    ''' </summary>
    ''' <param name="pstrKeys"></param>
    ''' <returns>Array, in dem keine leeren Strings mehr enthalten sind</returns>
    ''' <remarks></remarks>
    Public Shared Function RemoveEmptyStrings(ByVal pstrKeys As String()) As String()
        ' Keeps strings that still contain characters after spaces, CR and LF are removed; tabs
        ' count as content. When nothing is kept the result is Nothing rather than an empty array,
        ' and a Nothing element in the input throws.
        Dim larrStrings() As String
        For Each lstrKey As String In pstrKeys
            If lstrKey.Replace(" ", "").Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Length > 0 Then
                If larrStrings Is Nothing Then
                    ReDim larrStrings(0)
                Else
                    ' ReDim Preserve to the current length adds exactly one slot, which the
                    ' following assignment fills.
                    ReDim Preserve larrStrings(larrStrings.Length)
                End If
                larrStrings(larrStrings.Length - 1) = lstrKey
            End If
        Next
        Return larrStrings
    End Function

    ''' <summary>
    ''' Überprüft, ob in pstrText einzelne vorkommende ControlChars.Lf vorhanden sind UND ersetzt selbige durch ControlChars.CrLf 
    ''' </summary>
    ''' <param name="pstrText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReplaceSingleLF_With_CrLf(ByVal pstrText As String) As String
        ' Nothing is returned as is.
        If pstrText Is Nothing Then Return pstrText

        Dim lstrCurrentText As String = pstrText
        Dim lintPos As Integer
        Dim lintStart As Integer

        ' Scans for each LF and inserts a CR before it unless one is already there, so existing
        ' pairs stay intact: a LF b CRLF c becomes a CRLF b CRLF c.
        Do
            lintPos = lstrCurrentText.IndexOf(ControlChars.Lf, lintStart)
            If lintPos = -1 Then Exit Do
            If lintPos = 0 Then
                ' An LF at the very start has no preceding character to check, so it is always
                ' replaced by CRLF.
                lstrCurrentText = ControlChars.CrLf & lstrCurrentText.Substring(1)
            Else
                If Not lstrCurrentText.Substring(lintPos - 1, 1) = ControlChars.Cr Then
                    lstrCurrentText = lstrCurrentText.Substring(0, lintPos) & ControlChars.CrLf & lstrCurrentText.Substring(lintPos + 1)
                    lintStart = lintPos
                End If
            End If
            ' Resuming one past the found position means that after an insertion the same LF, now
            ' one place further right, is found again and passes, because a CR now precedes it.
            lintStart = lintPos + 1
        Loop

        Return lstrCurrentText
    End Function

    ''' <summary>
    ''' Cuts text to at most pintMaxLength characters: ("abcdef", 4) gives "abcd". Shorter text and
    ''' Nothing are returned unchanged, and a negative limit makes Substring throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Shared Function Trim2MaxLength(ByVal pstrValue As String, ByVal pintMaxLength As Integer) As String
        If pstrValue Is Nothing Then Return Nothing
        If pstrValue.Length > pintMaxLength Then
            Return pstrValue.Substring(0, pintMaxLength)
        Else
            Return pstrValue
        End If
    End Function

    ''' <summary>
    ''' Formats a Double with a dot as decimal separator and no grouping, whatever the current
    ''' culture, so 1234.5 always becomes "1234.5".
    ''' </summary>
    Public Shared Function Value2String(ByVal pValue As Double) As String
        Dim lobjNumberFormatInfo As New System.Globalization.NumberFormatInfo
        lobjNumberFormatInfo.NumberGroupSeparator = ""
        lobjNumberFormatInfo.NumberDecimalSeparator = "."
        Return pValue.ToString(lobjNumberFormatInfo)
    End Function

    ''' <summary>
    ''' Builds a new table with keys and values swapped: {1:"a", 2:"b"} becomes {"a":1, "b":2}.
    ''' Entries whose value is Nothing are skipped, and two keys sharing one value make
    ''' Hashtable.Add throw ArgumentException.
    ''' </summary>
    Public Shared Function ToggleHashTable(ByVal pHashTable As Hashtable) As Hashtable
        Dim llngKey As Object
        Dim lhshRet As New Hashtable

        For Each llngKey In pHashTable.Keys
            If pHashTable.Item(llngKey) IsNot Nothing Then
                lhshRet.Add(pHashTable.Item(llngKey), llngKey)
            End If

        Next

        Return lhshRet
    End Function


    ''' <summary>
    ''' Compares the file extension of the location reported by Utility.Reflector.Main with ".DLL"
    ''' after upper-casing, so the test ignores case.
    ''' </summary>
    Public Shared Function IsDll() As Boolean
        Return Path.GetExtension(Utility.Reflector.Main.Location).ToUpper = ".DLL"
    End Function

    ''' <summary>
    ''' Checks only for characters that Path.GetInvalidPathChars reports; it does not test whether
    ''' the path exists, and an empty string passes.
    ''' </summary>
    Public Shared Function IsValidPath(ByVal pstrPath As String) As Boolean
        Dim larrInvalidChars() As Char
        larrInvalidChars = Path.GetInvalidPathChars()
        For Each lchrChar As Char In larrInvalidChars
            If pstrPath.IndexOf(lchrChar.ToString) > -1 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Total size in bytes of the files directly in the directory; with pRecursive, the sizes of
    ''' all subdirectories are added by recursion. Access errors from GetFiles or GetDirectories are
    ''' not caught.
    ''' </summary>
    Public Shared Function GetDirSize(ByVal pDirectoryInfo As DirectoryInfo, Optional ByVal pRecursive As Boolean = False) As Long
        Dim llngSize As Long = 0
        For Each lobjFile As System.IO.FileInfo In pDirectoryInfo.GetFiles
            llngSize += lobjFile.Length
        Next

        If pRecursive Then
            For Each lobjDir As System.IO.DirectoryInfo In pDirectoryInfo.GetDirectories
                llngSize += GetDirSize(lobjDir, pRecursive)
            Next
        End If

        Return llngSize
    End Function

    ''' <summary>
    ''' Copies every file into the destination, creating it first when missing and overwriting
    ''' existing files. With pRecursive each subdirectory gets a matching target DirectoryInfo below
    ''' the destination, and the recursive call creates it.
    ''' </summary>
    Public Shared Sub CopyDirectory(ByRef pDirectoryToCopy As DirectoryInfo, ByVal pDestination As DirectoryInfo, Optional ByVal pRecursive As Boolean = False)
        ' The separator is added once here so target file and directory names can simply be
        ' appended to it.
        Dim lstrPath As String = AddDirSep(pDestination.FullName)
        'Zielverzeichnis anlegen
        If Not pDestination.Exists Then pDestination.Create()

        Dim lobjNewDir As DirectoryInfo
        Dim lobjFile As System.IO.FileInfo
        Dim lobjDir As System.IO.DirectoryInfo
        For Each lobjFile In pDirectoryToCopy.GetFiles
            ' Datei in neues Verzeichnis kopieren (überschreiben)
            lobjFile.CopyTo(lstrPath & lobjFile.Name, True)
        Next
        If pRecursive Then
            'Anhaengige Verzeichnisse rekursiv kopieren
            For Each lobjDir In pDirectoryToCopy.GetDirectories
                'ziel-DirectoryInfo erzeugen.
                lobjNewDir = New DirectoryInfo(lstrPath & lobjDir.Name)
                CopyDirectory(lobjDir, lobjNewDir, pRecursive)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Version information of the main assembly as returned by Utility.Reflector; both
    ''' application-data path functions take the company and product names from it.
    ''' </summary>
    Public Shared Function GetExeVersion() As System.Diagnostics.FileVersionInfo
        Return Utility.Reflector.Version(Utility.Reflector.Main())
    End Function

    ''' <summary>
    ''' Trims trailing whitespace and makes the path end in a separator, choosing '/' when the path
    ''' already contains one and '\' otherwise: "C:\Temp " gives "C:\Temp\", "a/b" gives "a/b/". An
    ''' empty string stays empty, and Nothing throws.
    ''' </summary>
    Public Shared Function AddDirSep(ByVal pstrPathName As String) As String
        Dim lstrPathName As String = pstrPathName.TrimEnd
        Dim lstrDelimiter As String
        If lstrPathName.Length > 0 Then
            lstrDelimiter = lstrPathName.Substring(lstrPathName.Length - 1)
            If Not lstrDelimiter = "\" AndAlso Not lstrDelimiter = "/" Then
                If lstrPathName.IndexOf("/") > -1 Then
                    Return lstrPathName & "/"
                Else
                    Return lstrPathName & "\"
                End If
            End If
        End If
        Return lstrPathName
    End Function


    ''' <summary>
    ''' Gibt den Pfad zurück, in dem sich die aktuell ausgeführte Applikation befindet
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetExePath() As String
        ' Forward slashes are turned into backslashes first, so AddDirSep always appends a
        ' backslash here.
        Return AddDirSep(AppDomain.CurrentDomain.BaseDirectory.Replace("/", "\"))
    End Function

#Region "Environment.SpecialFolder"
    ''' <summary>
    ''' Liefert das spezifizierte Environment.SpecialFolder auch für Non-User-Profiles zurück. 
    ''' </summary>
    ''' <param name="pID">Environment.SpecialFolder</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllUsersSpecialFolder(ByVal pID As System.Environment.SpecialFolder) As String
        ' Maps a per-user special folder to its counterpart for all users. The common folders are
        ' returned directly, an empty folder path gives "", and without a user name the per-user
        ' path is returned unchanged.
        Select Case pID
            Case Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolder.CommonProgramFiles
                Return Environment.GetFolderPath(pID)
            Case Else
                Dim lstrResult As String = Environment.GetFolderPath(pID)
                If lstrResult.Length = 0 Then Return ""
                'falls Profilehandling deaktiviert, liefert trotzdem keines der Environment-SpecialFolder den Pfad zu All-User-Folder
                If Environment.UserName.Length = 0 Then Return lstrResult
                ' From Windows version 6 on, the part of the path below the user profile is moved
                ' under a shared root. This requires the folder to lie inside the profile path;
                ' otherwise Substring throws.
                If Environment.OSVersion.Version.Major >= 6 Then ' Vista och Senare
                    Dim lstrUserProfile As String = Environment.GetEnvironmentVariable("UserProfile")
                    Dim lstrRel As String = lstrResult.Substring(lstrUserProfile.Length)
                    Dim lstrAllUsersProfile As String
                    Select Case pID
                        ' For start-menu folders the first two segments of the relative part are
                        ' dropped: "\AppData\Roaming\Microsoft\Windows\Start Menu" becomes
                        ' "\Microsoft\Windows\Start Menu", which is then appended to the
                        ' AllUsersProfile value.
                        Case Environment.SpecialFolder.Programs, Environment.SpecialFolder.Startup, Environment.SpecialFolder.StartMenu
                            lstrAllUsersProfile = Environment.GetEnvironmentVariable("AllUsersProfile")
                            lstrRel = lstrRel.Substring(lstrRel.IndexOf("\", 1))
                            lstrRel = lstrRel.Substring(lstrRel.IndexOf("\", 1))
                        Case Else
                            ' All other folders move below the Public profile, so a Desktop folder
                            ' with relative part "\Desktop" ends up directly under that folder.
                            lstrAllUsersProfile = Environment.GetEnvironmentVariable("Public")
                    End Select
                    ' Results from this branch get no trailing separator, while the other branch
                    ' appends one.
                    Return lstrAllUsersProfile & lstrRel
                Else ' XP och Äldre
                    ' On older systems the path is walked upward until a directory whose name
                    ' contains the user name, ignoring case. That name is replaced by "All Users"
                    ' throughout the path and a separator appended; if the root is reached first,
                    ' the original path comes back with a separator.
                    Dim ldirActual As New DirectoryInfo(lstrResult)
                    While Not ldirActual Is Nothing
                        ldirActual = ldirActual.Parent
                        If ldirActual Is Nothing Then
                            Return AddDirSep(lstrResult)
                        Else
                            If ldirActual.Name.ToUpper.IndexOf(Environment.UserName.ToUpper) > -1 Then
                                lstrResult = lstrResult.Replace(ldirActual.Name, "All Users")
                                Return AddDirSep(lstrResult)
                            End If
                        End If
                    End While
                End If
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Turns plain text into simple HTML. Text that already contains "&lt;li&gt;" is treated as
    ''' finished HTML, and only the CRLF after each closing list tag is removed.
    ''' </summary>
    Public Shared Function Text2HTML(ByVal strText As String) As String
        Dim strRet As String = ""
        Dim paragraphs() As String
        Dim index As Integer
        Dim ulStarted As Boolean
        ' 1. Textkontrolle auf li-Tags 
        If InStr(strText, "<li>") > 0 Then
            strText = strText.Replace("</li>" & ChrW(13) & ChrW(10), "</li>")
            Return strText
        End If

        'Parsen des Strings und P-Tag auffüllen
        paragraphs = Split(strText, Chr(13) & Chr(10) & Chr(13) & Chr(10))
        ' Blocks separated by a blank line become paragraphs, and a block whose first non-blank
        ' character is '-' becomes a list item. Consecutive items share one <ul>, so "a", blank
        ' line, "- x", blank line, "- y" gives "<p>a</p><ul><li> x</li><li> y</li></ul>". The dash
        ' is dropped, but a space after it is kept.
        For index = 0 To UBound(paragraphs)
            If Left(LTrim(paragraphs(index)), 1) = "-" Then
                If Not ulStarted Then
                    ulStarted = True
                    strRet &= "<ul>"
                End If
                strRet &= "<li>" & Mid(LTrim(paragraphs(index)), 2) & "</li>"
            Else
                If ulStarted Then
                    ulStarted = False
                    strRet &= "</ul>"
                End If
                strRet &= "<p>" & paragraphs(index) & "</p>"
            End If
        Next
        ' Single line breaks left inside blocks become <br/> only after all blocks have been
        ' joined.
        strRet = Replace(strRet, Chr(13) & Chr(10), "<br/>")
        ' A list still open after the last block is closed here.
        If ulStarted Then
            ulStarted = False
            strRet &= "</ul>"
        End If
        Return strRet
    End Function

    ''' <summary>
    ''' Prüft, ob für das übergebene Verzeichnis Schreibrechte für den angemeldeten Benutzer gelten.
    ''' </summary>
    ''' <param name="pDirInfo">DirectoryInfo Objekt, dessen Berechtigungen überprüft werden sollen</param>
    ''' <returns>True, wenn Verzeichnis beschreibbar, sonst false.</returns>
    ''' <remarks></remarks>
    Public Shared Function DirectoryHasWritePermission(ByVal pDirInfo As DirectoryInfo) As Boolean
        ' Overload that checks the directory's full path.
        Return DirectoryHasWritePermission(pDirInfo.FullName)
    End Function

    ''' <summary>
    ''' Prüft, ob für das übergebene Verzeichnis Schreibrechte für den angemeldeten Benutzer gelten.
    ''' </summary>
    ''' <param name="pstrPath">Pfad des Verzeichnisses, dessen Berechtigungen überprüft werden sollen</param>
    ''' <returns>True, wenn Verzeichnis beschreibbar, sonst false.</returns>
    ''' <remarks></remarks>
    Public Shared Function DirectoryHasWritePermission(ByVal pstrPath As String) As Boolean
        Try
            ' Tests by actually creating a uniquely named .tmp file with DeleteOnClose and closing
            ' it at once, so the file disappears again. Only UnauthorizedAccessException maps to
            ' False; a missing directory raises DirectoryNotFoundException to the caller.
            File.Create(AddDirSep(pstrPath) & Guid.NewGuid().ToString & ".tmp", 5, FileOptions.DeleteOnClose).Close()
            Return True
        Catch notUsed As UnauthorizedAccessException
            Return False
        End Try
    End Function

#Region "Win32System & Fileinfo"
    Public Shared Sub WriteLogInfo(ByVal msg As String)

    End Sub
#Region "struts"
    ''' <summary>
    ''' Mirrors the shell's file-info structure in sequential layout. The fixed string lengths of
    ''' 260 and 80 characters must stay as they are, because the structure's marshalled size is
    ''' passed to SHGetFileInfo as cbFileInfo.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Private Structure ShellFileInfoType
        Dim hIcon As IntPtr ' : the handle to the icon that represents the file
        Dim iIcon As Integer ' : the index of the icon image within the system image list
        Dim dwAttributes As Integer ' : various attributes like compression, system, hidden 
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure
#End Region
#Region "Constants"
    ''' <summary>
    ''' Values are OR-ed into the SHGetFileInfo flags and equal SHGFI_LARGEICON and SHGFI_SMALLICON.
    ''' </summary>
    Public Enum IconSize As Integer
        Large = &H0
        Small = &H1
    End Enum
    Public Enum DriveType As Integer
        DRIVE_TYPE_UNDETERMINED = 0
        DRIVE_ROOT_NOT_EXIST = 1
        DRIVE_REMOVABLE = 2
        DRIVE_FIXED = 3
        DRIVE_REMOTE = 4
        DRIVE_CDROM = 5
        DRIVE_RAMDISK = 6
    End Enum

    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const SHGFI_USEFILEATTRIBUTES As Integer = 16
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = 0
#End Region
#Region "Win32-Api"
    Private Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As ShellFileInfoType, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" Alias "DestroyIcon" (ByVal hIcon As IntPtr) As Long
#End Region
#Region "Methods"
    ''' <summary>
    ''' Cuts an API-filled buffer at the first null character, so "abc" followed by nulls and
    ''' padding gives "abc". A buffer without a null is returned whole, including any padding
    ''' spaces.
    ''' </summary>
    Private Shared Function StringFromBuffer(ByRef Buffer As String) As String
        Dim lintPos As Integer = InStr(Buffer, ControlChars.NullChar)
        If lintPos > 0 Then
            Return Left(Buffer, lintPos - 1)
        Else
            Return Buffer
        End If
    End Function

    ''' <summary>Gibt ein ANSI-Text der letzten Win32-Fehlernummer zurück </summary>
    ''' <remarks>Der Text wird im aktuellen Locale ausgegeben.</remarks>
    ''' <example>
    ''' Console.WriteLine(GetWin32ErrorMessage(GetLastError())
    ''' </example>
    Private Shared Function GetWin32ErrorMessage(ByVal errorCode As Integer) As String
        ' Asks the system for the message text of a Win32 error code, with language id 0 letting
        ' the system choose and insert sequences ignored. A zero return from FormatMessage is
        ' turned into an exception naming the code.
        Dim dwFORMAT_MESSAGE_ALLOCATE_BUFFER As Integer = &H100
        Dim dwFORMAT_MESSAGE_IGNORE_INSERTS As Integer = &H200
        Dim dwFORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000
        Dim dwMaxSize As Integer = 255
        Dim sBuffer As String = Space(dwMaxSize)
        Dim dwFlags As Integer = dwFORMAT_MESSAGE_ALLOCATE_BUFFER Or dwFORMAT_MESSAGE_FROM_SYSTEM Or dwFORMAT_MESSAGE_IGNORE_INSERTS
        Dim lpSource As IntPtr = System.IntPtr.Zero
        Dim pArguments As IntPtr = System.IntPtr.Zero
        If FormatMessage(dwFlags, lpSource, errorCode, 0, sBuffer, dwMaxSize, pArguments) = 0 Then
            Throw New System.Exception("Failed to format message for error code " + errorCode.ToString() + ". ")
        End If
        Return sBuffer
    End Function

    ''' <summary>
    ''' Returns the icon handle of a file/folder icon - it is the callees responsibility to release the handle later on to prevent a memory gap!
    ''' </summary>
    ''' <param name="FileOrDirectoryOrDrive">Filename or directory to use</param>
    ''' <param name="Size">Size of icon</param>
    ''' <returns>Icon handle</returns>
    ''' <remarks>Do not forget to call DestroyIcon API afterwards or you'll get GDI memory leaks - see GetAssocIcon function for an example how to convert the handle to an icon object</remarks>
    Private Shared Function GetAssocIconHandle(ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As IntPtr
        ' Returns the shell's icon handle for a path, or IntPtr.Zero when the shell supplies none;
        ' the caller owns the handle and must release it with DestroyIcon.
        Try
            Dim SFI As ShellFileInfoType
            ' The string members are filled with nulls up to their fixed lengths, so the structure
            ' marshals at its full native size.
            SFI.szDisplayName = New String(ControlChars.NullChar, 260)
            SFI.szTypeName = New String(ControlChars.NullChar, 80)

            ' The return value is ignored; success is judged only by whether hIcon was filled.
            SHGetFileInfo(FileOrDirectoryOrDrive, FILE_ATTRIBUTE_NORMAL, SFI, System.Runtime.InteropServices.Marshal.SizeOf(SFI), SHGFI_ICON Or Size)

            Dim hImg As IntPtr = SFI.hIcon
            ' Exit Try with a zero handle leaves the function without a Return, so it yields
            ' IntPtr.Zero.
            If hImg.ToInt32 = 0 Then Exit Try
            Return hImg
        Catch ex As Exception
            ex.Source = "NOVA.Tools.GetAssocIconHandle"
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the icon of a file/folder icon as Icon object
    ''' </summary>
    ''' <param name="FileOrDirectoryOrDrive">Filename or directory to use</param>
    ''' <param name="Size">Size of icon</param>
    ''' <returns>Icon object</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAssocIcon(ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As Icon
        ' Wraps the handle from GetAssocIconHandle in an Icon; failures are tagged with this
        ' method's name and rethrown.
        Try
            Return System.Drawing.Icon.FromHandle(GetAssocIconHandle(FileOrDirectoryOrDrive, Size))
        Catch ex As Exception
            ex.Source = "NOVA.Tools.GetAssocIcon"
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Converts the icon to a Bitmap and destroys the native handle in Finally, so unlike
    ''' GetAssocIcon no handle is left for the caller to release.
    ''' </summary>
    Public Shared Function GetAssocIconBitmap(ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As Drawing.Bitmap
        Dim hIcon As IntPtr
        Try
            hIcon = GetAssocIconHandle(FileOrDirectoryOrDrive, Size)
            ' FromHicon builds the bitmap before Finally destroys the handle it was made from.
            Return Drawing.Bitmap.FromHicon(hIcon)
        Catch ex As Exception
            ex.Source = "NOVA.Tools.GetAssocIcon"
            Throw
        Finally
            DestroyIcon(hIcon)
        End Try
    End Function
#End Region

#Region "INI-Datei"

    ''' <summary>
    ''' Liest einen Wert aus einer Konfigurationsdatei (Ini-Datei) aus.
    ''' Existiert die des Ini-Datei, der [Section] oder der Key in der Konfigurationsdatei nicht, wird der angegebene Default-Wert zurückgegeben. 
    ''' </summary>
    ''' <param name="pstrIniFile">Die Konfigurationsdatei.</param>
    ''' <param name="pstrSection">Der Abschnitt in der Konfigurationsdatei, in dem sich der Schlüssel befindet.</param>
    ''' <param name="pstrKey">Der Name des Schlüssels der ausgelesen werden soll.</param>
    ''' <param name="pstrDefault">Der Alternativwert der zurückgegeben wird.</param>
    ''' <returns>Gibt den Wert des Schlüssels als Zeichenkette zurück.</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadIniFile(ByVal pstrIniFile As String, ByVal pstrSection As String, ByVal pstrKey As String, ByVal pstrDefault As String) As String
        ' Reads one value with the given default; the API resolves file, section and key, and the
        ' buffer is cut at the first null by StringFromBuffer.
        Dim RetVal As Int32
        Dim Result As String
        Dim Buffersize As Int32 = 255
        Result = Space(Buffersize)
        RetVal = GetPrivateProfileString(pstrSection, pstrKey, pstrDefault, Result, Buffersize, pstrIniFile)
        If RetVal > Buffersize Then
            Result = Space(RetVal)
            GetPrivateProfileString(pstrSection, pstrKey, pstrDefault, Result, RetVal, pstrIniFile)
        End If
        Return StringFromBuffer(Result)
    End Function
    ''' <summary>
    ''' Gibt ein Array der Ini-Dateikeys, welche unter pstrSection liegen, zurück
    ''' </summary>
    ''' <param name="pstrIniFile"></param>
    ''' <param name="pstrSection"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ListIniKeys(ByVal pstrIniFile As String, ByVal pstrSection As String) As String()
        ' Lists the key names of a section. Passing Nothing as key name makes the API write every
        ' key name, each followed by a null, with an extra null at the end, into the 255-character
        ' buffer.
        Dim RetVal As Int32
        Dim Result As String
        Dim Buffersize As Int32 = 255

        Result = Space(255)

        Dim lstrKey As String = Nothing
        Dim lstrDef As String = ""
        RetVal = GetPrivateProfileString(pstrSection, lstrKey, lstrDef, Result, Buffersize, pstrIniFile)
        If RetVal > 0 Then
            ' Splitting on the null character and then removing blank parts strips both the
            ' separators and the space padding left in the buffer: "k1", null, "k2", two nulls and
            ' spaces give {"k1", "k2"}.
            Return RemoveEmptyStrings(Result.Split(New Char(0) {}))
        Else
            ' An empty or missing section gives an empty array rather than Nothing.
            Return New String() {}
        End If
    End Function
    ''' <summary>
    ''' Liest einen Wert aus einer Konfigurationsdatei (Ini-Datei) aus.
    ''' Existiert die des Ini-Datei, der [Section] oder der Key in der Konfigurationsdatei nicht, wird <c>Nothing</c> zurückgegeben. 
    ''' </summary>
    ''' <param name="pstrIniFile">Die Konfigurationsdatei.</param>
    ''' <param name="pstrSection">Der Abschnitt in der Konfigurationsdatei, in dem sich der Schlüssel befindet.</param>
    ''' <param name="pstrKey">Der Name des Schlüssels der ausgelesen werden soll.</param>
    ''' <returns>Gibt den Wert des Schlüssels als Zeichenkette zurück.</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadIniFile(ByVal pstrIniFile As String, ByVal pstrSection As String, ByVal pstrKey As String) As String
        ' Passes Nothing as default, which the API treats as an empty default, so a missing file,
        ' section or key yields "" after StringFromBuffer.
        Return ReadIniFile(pstrIniFile, pstrSection, pstrKey, Nothing)
    End Function

    ''' <summary>
    ''' Writes one value and turns a failed write into a Win32Exception carrying the system message
    ''' plus the file, section, key and value.
    ''' </summary>
    Public Shared Sub WriteIniFile(ByVal pstrIniFile As String, ByVal pstrSection As String, ByVal pstrKey As String, ByVal pstrValue As String)
        ' Only a failed write (a zero result) reads the last error; after a success it may be stale.
        If WritePrivateProfileString(pstrSection, pstrKey, pstrValue, pstrIniFile) <> 0 Then Return
        Dim lintLastError As Integer = GetLastError()
        Select Case lintLastError
            ' Error codes 0 and 126 are tolerated silently; any other code is reported.
            Case 0, 126
            Case Else
                Dim lstrErrMsg As String = GetWin32ErrorMessage(lintLastError)
                lstrErrMsg &= ControlChars.CrLf & "Ini: [" & pstrIniFile & "]" & _
                ControlChars.CrLf & "Section: [" & pstrSection & "]" & _
                ControlChars.CrLf & "Key: [" & pstrKey & "]" & _
                ControlChars.CrLf & "Value: [" & pstrValue & "]"
                Throw New System.ComponentModel.Win32Exception(lintLastError, lstrErrMsg)

        End Select

    End Sub

    ''' <summary>
    ''' Builds the all-users data folder from CommonApplicationData, followed by company and product
    ''' folders from the main assembly's version information when a company name is set. With
    ''' company "C" and product "P" this gives "&lt;common&gt;\C\P\". Without a USERPROFILE variable
    ''' the Windows directory is returned instead, with no project folders.
    ''' </summary>
    Public Shared Function GetApplicationDataPathAllUsers(Optional ByVal pbIncludeProjectInfos As Boolean = True) As String
        Dim lstrCompany As String = GetExeVersion().CompanyName
        Dim lstrProduct As String = GetExeVersion().ProductName
        Dim lstrPath As String
        If SystemIsProfilable() Then
            lstrPath = AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        Else
            Return GetWindowsDir()
        End If
        If pbIncludeProjectInfos Then
            If lstrCompany.Trim.Length > 0 Then lstrPath = lstrPath & lstrCompany & "\"
            If lstrCompany.Trim.Length > 0 Then lstrPath = lstrPath & lstrProduct & "\"
        End If
        Return lstrPath
    End Function

    ''' <summary>
    ''' Same layout as GetApplicationDataPathAllUsers, but rooted in the current user's
    ''' LocalApplicationData folder.
    ''' </summary>
    Public Shared Function GetApplicationDataPathUser(Optional ByVal pbIncludeProjectInfos As Boolean = True) As String
        Dim lstrCompany As String = GetExeVersion().CompanyName
        Dim lstrProduct As String = GetExeVersion().ProductName
        Dim lstrPath As String
        If SystemIsProfilable() Then
            lstrPath = AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        Else
            Return GetWindowsDir()
        End If
        If pbIncludeProjectInfos Then
            If lstrCompany.Trim.Length > 0 Then lstrPath = lstrPath & lstrCompany & "\"
            If lstrCompany.Trim.Length > 0 Then lstrPath = lstrPath & lstrProduct & "\"
        End If
        Return lstrPath
    End Function

    ''' <summary>
    ''' True whenever USERPROFILE is defined, even with an empty value; both application-data path
    ''' functions use it to choose between profile folders and the Windows directory.
    ''' </summary>
    Public Shared Function SystemIsProfilable() As Boolean
        Return Environment.GetEnvironmentVariable("USERPROFILE") IsNot Nothing
    End Function

    ''' <summary>
    ''' Reports whether the given path, or by default the application's own folder, lies on a CD-ROM
    ''' drive; DriveInfo takes the drive from the root of the path.
    ''' </summary>
    Public Shared Function CheckStartVonCD(Optional ByVal pstrPath As String = "") As Boolean
        If pstrPath.Length = 0 Then pstrPath = GetExePath()
        Dim lobjDrive As New DriveInfo(pstrPath)
        Return lobjDrive.DriveType = System.IO.DriveType.CDRom
    End Function

    ''' <summary>
    ''' Zur Ermittlung des SystemRoot-Pfads 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetWindowsDir() As String
        ' Takes the Windows directory from WinDir and falls back to SystemRoot; the result gets a
        ' trailing separator, and "" is returned when neither variable is set.
        Dim lstrWinDir As String = System.Environment.GetEnvironmentVariable("WinDir")
        If lstrWinDir Is Nothing Then lstrWinDir = System.Environment.GetEnvironmentVariable("SystemRoot")
        If lstrWinDir Is Nothing Then Return ""
        Return AddDirSep(lstrWinDir)
    End Function

    ''' <summary>
    ''' Looks up a MIME type for an extension given with or without a leading dot. The ClassesRoot
    ''' entry for the extension takes precedence; only when that key is absent is the built-in table
    ''' consulted.
    ''' </summary>
    Public Shared Function GetMIMEType(ByVal pstrExtension As String) As String
        Dim lregKeyClass As RegistryKey = Registry.ClassesRoot
        Dim lstrBareExt As String

        ' lstrBareExt always carries the dot for the registry key, while pstrExtension loses it
        ' for the table lookup, so both "pdf" and ".pdf" open ".pdf" and compare "PDF".
        If pstrExtension.StartsWith(".") Then
            lstrBareExt = pstrExtension
            pstrExtension = pstrExtension.Substring(1)
        Else
            lstrBareExt = "." & pstrExtension
        End If
        lregKeyClass = lregKeyClass.OpenSubKey(lstrBareExt)
        If lregKeyClass Is Nothing Then
            Select Case UCase(pstrExtension)
                Case "ASX" : Return "video/x-ms-asf"
                Case "XML" : Return "text/xml"
                Case "TSV" : Return "text/tab-separated-values"
                Case "RA" : Return "audio/x-pn-realaudio"
                Case "SV4CRC" : Return "application/x-sv4crc"
                Case "SPC" : Return "application/x-pkcs7-certificates"
                Case "PMC" : Return "application/x-perfmon"
                Case "CRD" : Return "application/x-mscardfile"
                Case "ISP" : Return "application/x-internet-signup"
                Case "HTA" : Return "application/hta"
                Case "323" : Return "text/h323"
                Case "MHTML" : Return "message/rfc822"
                Case "P7R" : Return "application/x-pkcs7-certreqresp"
                Case "MNY" : Return "application/x-msmoney"
                Case "CLP" : Return "application/x-msclip"
                Case "BIN" : Return "application/octet-stream"
                Case "VCF" : Return "text/x-vcard"
                Case "HTC" : Return "text/x-component"
                Case "HTT" : Return "text/webviewhtml"
                Case "H" : Return "text/plain"
                Case "MHT" : Return "message/rfc822"
                Case "MID" : Return "audio/mid"
                Case "P7B" : Return "application/x-pkcs7-certificates"
                Case "GZ" : Return "application/x-gzip"
                Case "DVI" : Return "application/x-dvi"
                Case "CPIO" : Return "application/x-cpio"
                Case "XLM" : Return "application/vnd.ms-excel"
                Case "SETREG" : Return "application/set-registration-initiation"
                Case "EPS" : Return "application/postscript"
                Case "P7S" : Return "application/pkcs7-signature"
                Case "EVY" : Return "application/envoy"
                Case "QT" : Return "video/quicktime"
                Case "MPV2" : Return "video/mpeg"
                Case "ETX" : Return "text/x-setext"
                Case "COD" : Return "image/cis-cod"
                Case "SND" : Return "audio/basic"
                Case "AU2" : Return "audio/basic"
                Case "MAN" : Return "application/x-troff-man"
                Case "PMW" : Return "application/x-perfmon"
                Case "III" : Return "application/x-iphone"
                Case "CSH" : Return "application/x-csh"
                Case "Z" : Return "application/x-compress"
                Case "WPS" : Return "application/vnd.ms-works"
                Case "PS" : Return "application/postscript"
                Case "P7C" : Return "application/pkcs7-mime"
                Case "DOT" : Return "application/msword"
                Case "DOC" : Return "application/msword"
                Case "NWS" : Return "message/rfc822"
                Case "PBM" : Return "image/x-portable-bitmap"
                Case "IEF" : Return "image/ief"
                Case "WAV" : Return "audio/wav"
                Case "TEXI" : Return "application/x-texinfo"
                Case "MVB" : Return "application/x-msmediaview"
                Case "HDF" : Return "application/x-hdf"
                Case "MPEG" : Return "video/mpeg"
                Case "ULS" : Return "text/iuls"
                Case "M3U" : Return "audio/x-mpegurl"
                Case "AIFC" : Return "audio/aiff"
                Case "MDB" : Return "application/x-msaccess"
                Case "STL" : Return "application/vndms-pkistl"
                Case "SETPAY" : Return "application/set-payment-initiation"
                Case "XAF" : Return "x-world/x-vrml"
                Case "FLR" : Return "x-world/x-vrml"
                Case "IVF" : Return "video/x-ivf"
                Case "STM" : Return "text/html"
                Case "TIFF" : Return "image/tiff"
                Case "MS" : Return "application/x-troff-ms"
                Case "TCL" : Return "application/x-tcl"
                Case "SHAR" : Return "application/x-shar"
                Case "SH" : Return "application/x-sh"
                Case "NC" : Return "application/x-netcdf"
                Case "HLP" : Return "application/winhlp"
                Case "ODA" : Return "application/oda"
                Case "RGB" : Return "image/x-rgb"
                Case "PPM" : Return "image/x-portable-pixmap"
                Case "RAM" : Return "audio/x-pn-realaudio"
                Case "SIT" : Return "application/x-stuffit"
                Case "DIR" : Return "application/x-director"
                Case "MPP" : Return "application/vnd.ms-project"
                Case "XLA" : Return "application/vnd.ms-excel"
                Case "AXS" : Return "application/olescript"
                Case "ODS" : Return "application/oleobject"
                Case "WRZ2" : Return "x-world/x-vrml"
                Case "M1V" : Return "video/mpeg"
                Case "CMX" : Return "image/x-cmx"
                Case "JPEG" : Return "image/jpeg"
                Case "DIB" : Return "image/bmp"
                Case "RMI" : Return "audio/mid"
                Case "AIFF" : Return "audio/aiff"
                Case "WRI" : Return "application/x-mswrite"
                Case "PUB" : Return "application/x-mspublisher"
                Case "INS" : Return "application/x-internet-signup"
                Case "WKS" : Return "application/vnd.ms-works"
                Case "XLS" : Return "application/vnd.ms-excel"
                Case "AI" : Return "application/postscript"
                Case "CRL" : Return "application/pkix-crl"
                Case "XOF" : Return "x-world/x-vrml"
                Case "MPA" : Return "video/mpeg"
                Case "PNM" : Return "image/x-portable-anymap"
                Case "AIF" : Return "audio/x-aiff"
                Case "ME" : Return "application/x-troff-me"
                Case "PML" : Return "application/x-perfmon"
                Case "TRM" : Return "application/x-msterminal"
                Case "M13" : Return "application/x-msmediaview"
                Case "JS" : Return "application/x-javascript"
                Case "DXR" : Return "application/x-director"
                Case "XLT" : Return "application/vnd.ms-excel"
                Case "XLC" : Return "application/vnd.ms-excel"
                Case "P10" : Return "application/pkcs10"
                Case "HQX" : Return "application/mac-binhex40"
                Case "SPL" : Return "application/futuresplash"
                Case "MOVIE" : Return "video/x-sgi-movie"
                Case "LSF" : Return "video/x-la-asf"
                Case "TXT" : Return "text/plain"
                Case "JFIF" : Return "image/pjpeg"
                Case "JPE" : Return "image/jpeg"
                Case "ZIP" : Return "application/x-zip-compressed"
                Case "CER" : Return "application/x-x509-ca-cert"
                Case "WMF" : Return "application/x-msmetafile"
                Case "M14" : Return "application/x-msmediaview"
                Case "LATEX" : Return "application/x-latex"
                Case "WCM" : Return "application/vnd.ms-works"
                Case "WRL" : Return "x-world/x-vrml"
                Case "ASR" : Return "video/x-ms-asf"
                Case "LSX" : Return "video/x-la-asf"
                Case "XSL" : Return "text/xml"
                Case "HTML" : Return "text/html"
                Case "TIF" : Return "image/tiff"
                Case "DER" : Return "application/x-x509-ca-cert"
                Case "PFX" : Return "application/x-pkcs12"
                Case "P12" : Return "application/x-pkcs12"
                Case "HTM" : Return "text/html"
                Case "XBM" : Return "image/x-xbitmap"
                Case "JPG" : Return "image/jpeg"
                Case "TEXINFO" : Return "application/x-texinfo"
                Case "XLW" : Return "application/vnd.ms-excel"
                Case "PDF" : Return "application/pdf"
                Case "MPE" : Return "video/mpeg"
                Case "MP2" : Return "video/mpeg"
                Case "SCT" : Return "text/scriptlet"
                Case "RAS" : Return "image/x-cmu-raster"
                Case "GTAR" : Return "application/x-gtar"
                Case "DCR" : Return "application/x-director"
                Case "PPS" : Return "application/vnd.ms-powerpoint"
                Case "P7M" : Return "application/pkcs7-mime"
                Case "MOV" : Return "video/quicktime"
                Case "C" : Return "text/plain"
                Case "BAS" : Return "text/plain"
                Case "CSS" : Return "text/css"
                Case "MP3" : Return "audio/mpeg"
                Case "T" : Return "application/x-troff"
                Case "ROFF" : Return "application/x-troff"
                Case "TAR" : Return "application/x-tar"
                Case "SCD" : Return "application/x-msschedule"
                Case "PKO" : Return "application/vndms-pkipko"
                Case "SST" : Return "application/vndms-pkicertstore"
                Case "PPT" : Return "application/vnd.ms-powerpoint"
                Case "EXE" : Return "application/octet-stream"
                Case "FIF" : Return "application/fractals"
                Case "MPG" : Return "video/mpeg"
                Case "EML" : Return "message/rfc822"
                Case "XPM" : Return "image/x-xpixmap"
                Case "ICO" : Return "image/x-icon"
                Case "GIF" : Return "image/gif"
                Case "src" : Return "application/x-wais-source"
                Case "TR" : Return "application/x-troff"
                Case "PMR" : Return "application/x-perfmon"
                Case "PMA" : Return "application/x-perfmon"
                Case "DLL" : Return "application/x-msdownload"
                Case "BCPIO" : Return "application/x-bcpio"
                Case "WDB" : Return "application/vnd.ms-works"
                Case "POT" : Return "application/vnd.ms-powerpoint"
                Case "RTF" : Return "application/rtf"
                Case "PRF" : Return "application/pics-rules"
                Case "AVI" : Return "video/x-msvideo"
                Case "ASF" : Return "video/x-ms-asf"
                Case "RTX" : Return "text/richtext"
                Case "XWD" : Return "image/x-xwindowdump"
                Case "PGM" : Return "image/x-portable-graymap"
                Case "BMP" : Return "image/bmp"
                Case "CRT" : Return "application/x-x509-ca-cert"
                Case "USTAR" : Return "application/x-ustar"
                Case "TEX" : Return "application/x-tex"
                Case "SV4CPIO" : Return "application/x-sv4cpio"
                Case "TGZ" : Return "application/x-compressed"
                Case "CDF" : Return "application/x-cdf"
                Case "CAT" : Return "application/vndms-pkiseccat"
                Case "ACX" : Return "application/internet-property-stream"
                ' Extensions found in neither the registry nor the table give Nothing.
                Case Else : Return Nothing
            End Select
        Else
            ' When the key exists but has no Content Type value, the cast yields Nothing.
            Return CType(lregKeyClass.GetValue("Content Type"), String)
        End If
    End Function

#End Region

    ''' <summary>
    ''' Expands %NAME% placeholders and anchors relative paths at a base directory. APP and EXE
    ''' stand for the base directory, CULTURE for the UI culture's two-letter language and LCID for
    ''' its numeric locale id. Any other name is looked up as an environment variable, and unknown
    ''' names stay in the text unchanged.
    ''' </summary>
    <CodeDescription(2006, 11, 20, "torbevia", "'Begradigt' einen übergebenen Pfad; löst Variablen und relative Pfade in einen absoluten Pfad auf", Nothing)> _
    Public Shared Function ResolvePath(ByVal pstrPath As String, ByVal pstrBaseDirectory As String) As String
        Dim lstrPath As String = pstrPath
        Dim lstrDelimiter As String = "%"

        Dim lstrEnvVar As String
        Dim larrFound() As String = GetPlaceholders(pstrPath, lstrDelimiter, lstrDelimiter)

        For Each lstrName As String In larrFound
            Select Case lstrName.ToUpper
                Case "APP", "EXE"
                    lstrEnvVar = Tools.AddDirSep(pstrBaseDirectory)
                Case "CULTURE"
                    lstrEnvVar = System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
                Case "LCID"
                    lstrEnvVar = System.Threading.Thread.CurrentThread.CurrentUICulture.LCID.ToString
                Case Else
                    lstrEnvVar = Environment.GetEnvironmentVariable(lstrName)
            End Select
            If Not lstrEnvVar Is Nothing Then
                ' A trailing separator is removed from each substituted value, so "%APP%\data"
                ' does not end up with a doubled separator.
                If lstrEnvVar.EndsWith("/") Or lstrEnvVar.EndsWith("\") Then _
                lstrEnvVar = lstrEnvVar.Substring(0, lstrEnvVar.Length - 1)
                ' The search text uses the name exactly as it was found, so the replacement works
                ' whatever case the caller wrote.
                lstrPath = lstrPath.Replace(lstrDelimiter & lstrName & lstrDelimiter, lstrEnvVar)
            End If
        Next

        ' Path.Combine returns lstrPath unchanged when it is already rooted. With base "C:\Prog",
        ' "%APP%\data" gives "C:\Prog\data" and "logs\a.txt" gives "C:\Prog\logs\a.txt"; ".."
        ' segments are not collapsed.
        Dim lstrResult As String = Path.Combine(Tools.AddDirSep(pstrBaseDirectory), lstrPath)
        ' A result without an extension is taken as a directory and gets a trailing separator, so
        ' "C:\Prog\data" becomes "C:\Prog\data\"; a directory whose name contains a dot keeps no
        ' separator.
        If Path.GetExtension(lstrResult).Length = 0 Then
            Return Tools.AddDirSep(lstrResult)
        Else
            Return lstrResult
        End If
    End Function

    <CodeDescription(2006, 11, 20, "torbevia", "'Begradigt' einen übergebenen Pfad; löst Variablen und relative Pfade in einen absoluten Pfad auf", Nothing)> _
    Public Shared Function ResolvePath(ByVal pstrPath As String) As String
        ' Uses the application's own folder as the base directory.
        Return ResolvePath(pstrPath, GetExePath())
    End Function

#End Region

    ''' <summary>
    ''' Returns the text before the first space of the culture's display name, such as "German" from
    ''' "German (Germany)"; a display name without a space makes Substring throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Shared Function LanguageName(ByVal pCulture As CultureInfo) As String
        Dim lstrName As String = pCulture.DisplayName
        Return lstrName.Substring(0, lstrName.IndexOf(" "))
    End Function
    ''' <summary>
    ''' Hilfestruktur für Regular Expressions
    ''' </summary>
    ''' <remarks>
    ''' 
    ''' Zusätzlichen Regex Pattern können mittels folgender Konvention abgelegt werden:
    ''' 
    '''
    ''' Public Shared Function GetRegEx(pPattern as string, ...) As String
    '''     Return String.Format(pPattern, args)
    ''' End Function
    ''' 
    '''
    ''' </remarks>
    Public Structure RegExPatterns

        ''' <summary>
        ''' Matches a numeric HTML character reference with one to three digits, such as
        ''' "&amp;#228;".
        ''' </summary>
        Public Const HtmlEncodedCharacter = "\&\#[0-9]{1,3}\;"

        ''' <summary>
        ''' Pattern welches Namen akzeptiert
        ''' </summary>
        ''' <remarks>Gruppen: 1=Name</remarks>
        Public Const Name = "([\w-\.]+)"

        ''' <summary>
        ''' Pattern welches IPs akzeptiert
        ''' </summary>
        ''' <remarks>Gruppen: 1=IP</remarks>
        Public Const IP = "(\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})"

        ''' <summary>
        ''' Pattern welches HostEndungen akzeptiert
        ''' </summary>
        ''' <remarks>Gruppen: 1=Extension</remarks>
        Public Const Extension = "([a-zA-Z0-9]{2,4})"

        ''' <summary>
        ''' Pattern welches Domänen akzeptiert
        ''' </summary>
        ''' <remarks> Gruppen: 1-2=IP, 3=domainname, 4=domainextension</remarks>
        Public Const Domain = "((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)"


        ''' <summary>
        ''' The same pattern IsValidEMailAddress uses, built from Name, '@' and Domain behind the
        ''' scheme prefix that callers strip when they do not want it.
        ''' </summary>
        Public Const eMail = "^mailto:([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)$"
        ''' <summary>
        ''' The same pattern IsValidInternetAddress uses: Domain behind the scheme prefix, then an
        ''' optional slash and one Name-like segment.
        ''' </summary>
        Public Const Internet = "^http://((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)/?([\w-\.]+)?$"

        'Neuerdings geht auch die MS-GUIDs
        ''' <summary>
        ''' GUID-Pattern
        ''' </summary>
        ''' <remarks></remarks>
        Public Const GUID = "^[A-Z0-9]{8}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{12}$"

        ''' <summary>
        ''' Individuelles Pattern
        ''' </summary>
        Public Custom As String

    End Structure

End Class
