' Collects shared helpers used across the program: shell icon lookup, ini file access through the
' Windows profile API, conversion between DBNull-bearing database values and plain values,
' validation by pattern or parsing, time stamps and placeholder extraction, MIME type lookup, and
' path, drive and directory utilities. The class holds no fields beyond constants, so calls share
' no state and need no particular order. Several helpers feed one another: AddDirSep normalises
' trailing separators for most path functions, and GetPlaceholders supplies the names that
' ResolvePath replaces. StringFromBuffer and RemoveEmptyStrings clean the padded buffers the ini
' API fills, IsValidGUID guards N2Guid, and GetEnumValueName turns the time stamp enums into
' format strings. Failed ini writes become a Win32Exception carrying the system's message text.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' Every public member is Shared and the constructor is private, so callers reach everything
''' through the class name, e.g. Tools.AddDirSep(path).
''' </summary>
Public Class Tools

#Region "Type decs"
    ''' <summary>
    ''' Mirrors the native record that SHGetFileInfo fills by reference. The field order and the
    ''' fixed string sizes must match the native layout, because Marshal.SizeOf of this structure is
    ''' passed to the API as the buffer size.
    ''' </summary>
    Private Structure ShellFileInfoType
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        ''' <summary>
        ''' ByValTStr with SizeConst embeds a fixed character array inline rather than a pointer, so
        ''' changing either SizeConst changes the structure size reported to the API.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
        Public szDisplayName As String

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Inside Tools this enum hides System.IO.DriveType, which is why CheckStartVonCD and
    ''' IsMappedDrive spell out IO.DriveType when they compare DriveInfo results.
    ''' </summary>
    Public Enum DriveType As Integer
        DRIVE_TYPE_UNDETERMINED = 0
        DRIVE_ROOT_NOT_EXIST = 1
        DRIVE_REMOVABLE = 2
        DRIVE_FIXED = 3
        DRIVE_REMOTE = 4
        DRIVE_CDROM = 5
        DRIVE_RAMDISK = 6
    End Enum

    Public Structure RegExPatterns
        Public Custom As String
        ''' <summary>
        ''' Matches a numeric character reference of one to three digits, e.g. "&amp;#228;"; a
        ''' four-digit reference such as "&amp;#8364;" does not match.
        ''' </summary>
        Public Const HtmlEncodedCharacter As String = "\&\#[0-9]{1,3}\;"
        Public Const Name As String = "([\w-\.]+)"
        ''' <summary>
        ''' The leading \[ requires a literal opening bracket before the dotted quad; each group
        ''' accepts one to three digits with no range check.
        ''' </summary>
        Public Const IP As String = "(\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})"
        Public Const Extension As String = "([a-zA-Z0-9]{2,4})"
        Public Const Domain As String = "((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)"
        Public Const eMail As String = "^mailto:([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)$"
        Public Const Internet As String = "^http://((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)/?([\w-\.]+)?$"
        ''' <summary>
        ''' Eight, four, four, four and twelve letters or digits joined by hyphens, with no braces;
        ''' it is used with IgnoreCase, so lower case matches too.
        ''' </summary>
        Public Const GUID As String = "^[A-Z0-9]{8}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{12}$"
    End Structure

    ''' <summary>
    ''' The member names double as custom date format strings: GetTimeStamp passes the member's name
    ''' to Date.ToString, so renaming a member changes the produced stamp, while the numeric values
    ''' play no part in formatting.
    ''' </summary>
    Public Enum TimeStampFormatID As Integer
        yyyyMMdd = 1
        yyyyMMddHHmm = 2
        yyyyMMddHHmmss = 3
        yyyyMMddHHmmssfff = 4
        yyMMdd = 5
        yyMMddHHmm = 6
        yyMMddHHmmss = 7
        yyMMddHHmmssfff = 8
    End Enum

    ''' <summary>
    ''' GetTimeStamp maps Point, Minus and Underscore to ".", "-" and "_"; NoSeparator leaves the
    ''' format string as the bare enum name.
    ''' </summary>
    Public Enum TimeStampSeparatorID As Integer
        NoSeparator = 1
        Point = 2
        Minus = 3
        Underscore = 4
    End Enum

#End Region

    Private Sub New()
    End Sub

#Region "Methode: Icons"

    ''' <summary>
    ''' A Declare statement without Ansi, Unicode or Auto marshals strings as ANSI. The caller
    ''' ignores the returned value and reads the icon handle from the filled structure instead.
    ''' </summary>
    Private Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (
            ByVal pszPath As String,
            ByVal dwFileAttributes As Integer,
            ByRef psfi As ShellFileInfoType,
            ByVal cbFileInfo As Integer,
            ByVal uFlags As Integer
            ) As IntPtr

    ''' <summary>
    ''' Releases an icon handle obtained from SHGetFileInfo; GetAssocIconBitmap calls it once the
    ''' bitmap has been copied from the icon.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" _
        (ByVal hIcon As IntPtr) _
        As Long

    Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    ''' <summary>
    ''' SHGFI_ICON asks the shell to put an icon handle into hIcon. It is Or'ed with an IconSize
    ''' value: Small gives &amp;H100 Or &amp;H1 = &amp;H101, and Large leaves &amp;H100.
    ''' </summary>
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0

    ''' <summary>
    ''' The values are the shell's size flags themselves, so a Size argument can be Or'ed straight
    ''' into uFlags without translation.
    ''' </summary>
    Public Enum IconSize
        Large = Tools.SHGFI_LARGEICON
        Small = Tools.SHGFI_SMALLICON
    End Enum

    ''' <summary>
    ''' Asks the shell for the icon associated with a path and returns the raw icon handle, which
    ''' the caller then has to release. When hIcon stays zero, that path has no Return, so the
    ''' function yields the IntPtr default, IntPtr.Zero.
    ''' </summary>
    Private Shared Function GetAssocIconHandle(
        ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As IntPtr
        Try
            'Structure
            Dim shinfo As New ShellFileInfoType With {
            .szDisplayName = New String(Chr(0), 260),
            .szTypeName = New String(Chr(0), 80)
        }
            ' The shell honours the attribute argument only when SHGFI_USEFILEATTRIBUTES is among
            ' the flags. With only SHGFI_ICON and the size flag, it looks at the actual file,
            ' folder or drive named by the path.
            Tools.SHGetFileInfo(FileOrDirectoryOrDrive, _
                FILE_ATTRIBUTE_NORMAL, _
                shinfo, _
                Marshal.SizeOf(shinfo), _
                SHGFI_ICON Or Size)
            Dim handle = shinfo.hIcon
            If handle <> IntPtr.Zero Then
                Return handle
            End If
        Catch ex As Exception
            ' Stamping Source and then using a bare Throw rethrows the same exception with its
            ' original stack trace intact.
            ex.Source = "NOVA.Tools.GetAssocIconHandle"
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Wraps the handle from GetAssocIconHandle in an Icon, passing the Size choice through
    ''' unchanged.
    ''' </summary>
    Public Shared Function GetAssocIcon(ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As System.Drawing.Icon
        Try
            Return Icon.FromHandle(GetAssocIconHandle(FileOrDirectoryOrDrive, Size))
        Catch ex As Exception
            ex.Source = "NOVA.Tools.GetAssocIcon"
            Throw
        End Try
    End Function

    Public Shared Function GetAssocIconBitmap(ByVal FileOrDirectoryOrDrive As String, Optional ByVal Size As IconSize = IconSize.Small) As Bitmap
        Dim handle As IntPtr

        Try
            handle = GetAssocIconHandle(FileOrDirectoryOrDrive, Size)
            ' Bitmap.FromHicon copies the icon's pixels into a new bitmap. That copy is what
            ' allows the handle to be destroyed in the Finally block while the returned bitmap
            ' stays usable.
            Return Bitmap.FromHicon(handle)
        Catch ex As Exception
            ex.Source = "NOVA.Tools.GetAssocIcon"
            Throw
        Finally
            ' Runs on success and on failure; if GetAssocIconHandle threw, handle is still
            ' IntPtr.Zero at this point.
            DestroyIcon(handle)
        End Try
    End Function

#End Region

#Region "Methods: ini file"

#Region "Declaration"

    ''' <summary>
    ''' CharSet.Auto selects the Unicode entry point on current Windows. SetLastError:=True asks the
    ''' marshaller to capture the thread's error code right after the call.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function WritePrivateProfileString(ByVal lpApplicationName As String,
                                                      ByVal lpKeyName As String,
                                                      ByVal lpString As String,
                                                      ByVal lplFilename As String
                                                      ) As Boolean
    End Function

    ''' <summary>
    ''' In a VB Declare, a ByVal String parameter reaches the API as a writable buffer whose
    ''' contents are copied back. That is why callers pass a Space(n) string and later cut it at the
    ''' first null character. The A alias means every string crosses as ANSI.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" _
                (ByVal lpAppName As String, _
                ByVal lpKeyName As String, _
                ByVal lpDefault As String, _
                ByVal lpReturnedString As String, _
                ByVal nSize As Integer, _
                ByVal lpFileName As String) As Integer
#End Region

    ''' <summary>
    ''' Passing vbNullString as the key name makes the profile API return every key name of the
    ''' section instead of one value. Each name is ended by a null character, and the list is ended
    ''' by a second null.
    ''' </summary>
    Public Shared Function ListIniKeys(pstrIniFile As String, pstrSection As String) As String()
        Dim strRet As String = Space(1024)        'buffer
        Dim strItem As String = vbNullString      'items in section to scan
        Dim strDef As String = ""                 'default string if error
        Dim lngSize As Integer = 1024             'buffer length

        ' The result is the number of characters written; zero means the section is missing or has
        ' no keys, and an empty array is returned.
        If GetPrivateProfileString(pstrSection, strItem, strDef, strRet, lngSize, pstrIniFile) > 0 Then
            ' Splitting on Chr(0) gives the names, empty pieces from the terminators and one piece
            ' holding the unused space padding; RemoveEmptyStrings drops all but the names.
            ' Example: keys A and B give "A", "B", "", "" and the trailing spaces, reduced to
            ' {"A", "B"}.
            Return RemoveEmptyStrings(strRet.Split(New Char() {New Char()}))
        Else
            Return New String() {}
        End If
    End Function

    ''' <summary>
    ''' Reads one value; pstrDefault is what the API copies into the buffer when the section or key
    ''' is absent.
    ''' </summary>
    Public Shared Function ReadIniFile(pstrIniFile As String, pstrSection As String, pstrKey As String, pstrDefault As String) As String
        Dim intLength As Integer = 1024
        Dim strBuffer As String = Space(intLength)
        Dim GetStatus As Integer

        GetStatus = GetPrivateProfileString(pstrSection, pstrKey, pstrDefault, strBuffer, intLength, pstrIniFile)
        If GetStatus > intLength Then
            strBuffer = Space(GetStatus)
            GetPrivateProfileString(pstrSection, pstrKey, pstrDefault, strBuffer, GetStatus, pstrIniFile)
        End If
        ' The API writes the value and a null character into the space-filled buffer, so
        ' StringFromBuffer keeps only what precedes the first null. The value "abc" comes back as
        ' "abc", not followed by 1020 spaces.
        Return StringFromBuffer(strBuffer)
    End Function

    ''' <summary>
    ''' An empty default makes the API return an empty string when the key is missing.
    ''' </summary>
    Public Shared Function ReadIniFile(pstrIniFile As String, pstrSection As String, pstrKey As String) As String
        Return ReadIniFile(pstrIniFile, pstrSection, pstrKey, "")
    End Function

    ''' <summary>
    ''' Writes one key. The profile API creates the file, section and key as needed; a Nothing value
    ''' removes the key, and a Nothing key removes the whole section.
    ''' </summary>
    Public Shared Sub WriteIniFile(pstrIniFile As String, pstrSection As String, pstrKey As String, pstrValue As String)
        Dim intRes As Integer
        Dim boolRet As Boolean = WritePrivateProfileString(pstrSection, pstrKey, pstrValue, pstrIniFile)
        If boolRet = False Then
            intRes = GetLastError()

            ' Codes 0 and 126 end the method without an exception; any other code becomes a
            ' Win32Exception.
            If intRes <> 0 And intRes <> 126 Then

                ' The message joins the system text for the code with the file, section, key,
                ' value, API result and code, one per line, so the exception alone shows which
                ' write failed.
                Dim strMessage As String = GetWin32ErrorMessage(intRes)
                strMessage = strMessage & vbCrLf & "Ini: [" & pstrIniFile & "]" & vbCrLf & _
                    "Section: [" & pstrSection & "]" & vbCrLf & _
                    "Key: [" & pstrKey & "]" & vbCrLf & _
                    "Value: [" & pstrValue & "]" & vbCrLf & "valid: [" & boolRet.ToString() & "]" & vbCrLf & "err: [" & intRes.ToString() & "]"

                Throw New Win32Exception(intRes, strMessage)
            End If
        End If
    End Sub

#End Region

#Region "Destructors + Methods: language names"

    ''' <summary>
    ''' Takes the display name up to its first space, e.g. "English (United States)" gives
    ''' "English". A display name with no space makes IndexOf return -1, and Substring then throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Shared Function LanguageName(ByVal pCulture As Globalization.CultureInfo) As String
        Dim name As String = pCulture.DisplayName
        Return name.Substring(0, name.IndexOf(" "))
    End Function

#End Region

#Region "Methods: database values"

    ''' <summary>
    ''' Maps Nothing and the empty string to DBNull.Value for database fields. Any other string,
    ''' including one made only of spaces, is returned unchanged.
    ''' </summary>
    Public Shared Function Str2N(Value As String) As Object
        If Value Is Nothing Then
            Return DBNull.Value
        ElseIf Value.Length = 0 Then
            Return DBNull.Value
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Only DBNull.Value becomes Nothing; every other value, Nothing included, passes through.
    ''' </summary>
    Public Shared Function N2Obj(value As Object) As Object
        If value Is DBNull.Value Then
            Return Nothing
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Nothing and DBNull give "", a Guid gives its hyphenated ToString form, and a byte array is
    ''' decoded with Encoding.Default. Anything else goes through CStr, which throws
    ''' InvalidCastException for types it cannot convert.
    ''' </summary>
    Public Shared Function N2Str(Value As Object) As String
        If Value Is Nothing Then
            Return ""
        ElseIf TypeOf Value Is DBNull Then
            Return ""
        ElseIf TypeOf Value Is Guid Then
            Return CType(Value, Guid).ToString()
        ElseIf TypeOf Value Is Byte() Then
            Return Encoding.Default.GetString(DirectCast(Value, Byte()))
        Else
            Return CStr(Value)
        End If
    End Function

    ''' <summary>
    ''' Nothing and DBNull give 0; anything else goes through Val and then CInt. Val reads only the
    ''' leading number, with "." as decimal point, so "12abc" gives 12, "abc" gives 0 and "3.7"
    ''' gives 4. CInt rounds halves to even, so "2.5" gives 2, and values beyond Integer range throw
    ''' OverflowException.
    ''' </summary>
    Public Shared Function N2Int(Value As Object) As Integer
        If Value Is Nothing Then
            Return 0
        ElseIf IsDBNull(Value) Then
            Return 0
        Else
            Return CInt(Val(Value))
        End If
    End Function

    ''' <summary>
    ''' Boolean values are returned as they are. Other values count as True when Val yields a
    ''' non-zero number, so "1" and "-1" give True, while "0", "" and "abc" give False.
    ''' </summary>
    Public Shared Function N2Bool(Value As Object) As Boolean
        If Value Is Nothing Then
            Return False
        ElseIf IsDBNull(Value) Then
            Return False
        ElseIf TypeOf Value Is Boolean Then
            Return CBool(Value)
        Else
            Return Val(Value) <> 0
        End If
    End Function

    ''' <summary>
    ''' The checks run in the order Nothing, Guid, String, DBNull. A string must pass IsValidGUID
    ''' first, so malformed text yields Guid.Empty instead of a FormatException from the Guid
    ''' constructor. Any other type, such as a byte array, throws NotImplementedException.
    ''' </summary>
    Public Shared Function N2Guid(Value As Object) As Guid
        If Value Is Nothing Then
            Return Guid.Empty
        ElseIf TypeOf Value Is Guid Then
            Return CType(Value, Guid)
        ElseIf TypeOf Value Is String Then
            If IsValidGUID(CStr(Value)) Then
                Return New Guid(CStr(Value))
            Else
                Return Guid.Empty
            End If
        ElseIf IsDBNull(Value) Then
            Return Guid.Empty
        Else
            Throw New NotImplementedException()
        End If
    End Function

    Public Shared Function N2Short(Value As Object) As Short
        ' Goes through N2Int first, so text is read with Val. Convert.ToInt16 then throws
        ' OverflowException outside -32768 to 32767, e.g. for "40000".
        Return Convert.ToInt16(N2Int(Value))
    End Function

    ''' <summary>
    ''' Only DBNull is mapped to 0 here. CLng turns Nothing into 0 but, unlike N2Int, parses strings
    ''' strictly, so "12abc" throws InvalidCastException; fractions round half to even.
    ''' </summary>
    Public Shared Function N2Lng(Value As Object) As Long
        If IsDBNull(Value) Then
            Return 0
        Else
            Return CLng(Value)
        End If
    End Function

    ''' <summary>
    ''' Uses Val like N2Int, so text written with a decimal comma is cut at the comma: "1,5" gives
    ''' 1, while "1.5kg" gives 1.5.
    ''' </summary>
    Public Shared Function N2Dbl(Value As Object) As Double
        If IsDBNull(Value) Then
            Return 0
        Else
            Return Val(Value)
        End If
    End Function

    ''' <summary>
    ''' CDec converts strings with the current culture and throws InvalidCastException for
    ''' non-numeric text; only DBNull is mapped to 0.
    ''' </summary>
    Public Shared Function N2Dec(Value As Object) As Decimal
        If IsDBNull(Value) Then
            Return 0
        Else
            Return CDec(Value)
        End If
    End Function

    ''' <summary>
    ''' Prepares a value for a database field. Nothing becomes DBNull; strings go through Str2N, so
    ''' "" becomes DBNull; dates go through Date2N, so the empty-date sentinels become DBNull. Every
    ''' other value, numeric zero included, is returned as is.
    ''' </summary>
    Public Shared Function Object2N(pObject As Object) As Object
        If pObject Is Nothing Then
            Return DBNull.Value
        Else
            Select Case True
                Case TypeOf pObject Is String
                    Return Str2N(pObject.ToString())
                Case TypeOf pObject Is Date
                    Return Date2N(CDate(pObject))
                Case Else
                    Return pObject
            End Select
        End If
    End Function

    ''' <summary>
    ''' Closes, disposes and clears the caller's variable, which is why the connection is passed
    ''' ByRef. The OleDb test runs before pCon is set to Nothing, because after that the type can no
    ''' longer be asked.
    ''' </summary>
    Public Shared Sub TerminateConnection(ByRef pCon As IDbConnection)
        Try
            If pCon IsNot Nothing Then
                Dim bIsOleDb As Boolean = TypeOf pCon Is OleDb.OleDbConnection
                pCon.Close()
                pCon.Dispose()
                pCon = Nothing
                If bIsOleDb Then
                    ' ReleaseObjectPool lets the OLE DB provider free its pooled resources once no
                    ' connection is open; it is called only for OleDb connections.
                    OleDb.OleDbConnection.ReleaseObjectPool()
                End If
            End If
        Catch ex As InvalidOperationException
            pCon = Nothing
            ex = Nothing
        Catch ex As Exception
            ex.Source = "NOVA.Tools.TerminateConnection"
            Throw
        End Try
    End Sub

    <Obsolete>
    Public Shared Function SQLDatum(pDate As Date) As String
        Dim strFormat As String = "dd\/MM\/yyyy\ HH:mm:ss"
        Return "'" & Format(pDate, strFormat) & "'"
    End Function

    ''' <summary>
    ''' Returns the rows of one page in the order of the table's DefaultView, so its sort and row
    ''' filter apply. Pages are 1-based: page 3 with size 20 starts at view index 40 and returns at
    ''' most rows 40 to 59.
    ''' </summary>
    Public Shared Function GetPageRowSet(ByRef pTable As DataTable, pPageNumber As Integer, pPageSize As Integer) As DataRow()
        Dim alRows As New ArrayList
        Dim intStart As Integer = (pPageNumber - 1) * pPageSize
        ' A page number of 0 or less falls back to the first row rather than throwing.
        If intStart < 0 Then intStart = 0
        Dim l As Integer

        For l = intStart To pTable.DefaultView.Count - 1
            alRows.Add(pTable.DefaultView(l).Row)
            If alRows.Count >= pPageSize Then Exit For
        Next
        ' When no row was collected, aRows(-1) declares a zero-length array, so a page past the
        ' end returns an empty array, not Nothing.
        Dim aRows(alRows.Count - 1) As DataRow
        alRows.CopyTo(aRows)
        Return aRows
    End Function

    ''' <summary>
    ''' Reads a property by name, ignoring case, so "name" finds Name. When the Reflector check for
    ''' ICustomTypeDescriptor is True, the instance's own GetProperties is used, which lets objects
    ''' such as DataRowView expose their columns as properties. Otherwise the type's declared
    ''' properties are used. A Nothing value throws NullReferenceException at GetType.
    ''' </summary>
    Public Shared Function GetObjectProperty(pValue As Object, pstrField As String) As Object
        Dim colProperties As PropertyDescriptorCollection
        Dim oReflector As New Utility.Reflector(pValue.GetType())

        If oReflector(GetType(ICustomTypeDescriptor)) Then
            colProperties = DirectCast(pValue, ICustomTypeDescriptor).GetProperties()
        Else
            colProperties = TypeDescriptor.GetProperties(pValue.GetType())
        End If
        Dim oProperty As PropertyDescriptor = colProperties.Find(pstrField, True)
        If oProperty Is Nothing Then
            ' The message carries the full type name and the requested field, so the caller can
            ' see which lookup failed.
            Throw New MissingFieldException("Type [" & pValue.GetType().FullName & "] => Feld [" & pstrField & "]")
        End If
        Return oProperty.GetValue(pValue)
    End Function

    ''' <summary>
    ''' Maps a DbType to a CLR type. Date and DateTime both give System.DateTime, since Date is the
    ''' VB name for it. A DbType not listed, such as AnsiString, Currency or Xml, returns Nothing.
    ''' </summary>
    Public Shared Function GetTypeByDbType(pDbType As DbType) As Type
        Dim typRet As Type = Nothing

        Select Case pDbType
            Case DbType.String
                typRet = GetType(String)
            Case DbType.Int16
                typRet = GetType(Short)
            Case DbType.Int32
                typRet = GetType(Integer)
            Case DbType.Int64
                typRet = GetType(Long)
            Case DbType.Double
                typRet = GetType(Double)
            Case DbType.Decimal
                typRet = GetType(Decimal)
            Case DbType.Single
                typRet = GetType(Single)
            Case DbType.Guid
                typRet = GetType(Guid)
            Case DbType.Boolean
                typRet = GetType(Boolean)
            Case DbType.Byte
                typRet = GetType(Byte)
            Case DbType.Binary
                typRet = GetType(Byte())
            Case DbType.Date
                typRet = GetType(Date)
            Case DbType.DateTime
                typRet = GetType(DateTime)
        End Select
        Return typRet
    End Function

    ''' <summary>
    ''' Reverse of GetTypeByDbType; Date maps to DbType.DateTime, so DbType.Date does not come back
    ''' from a round trip. A type not listed, e.g. Char or Nullable(Of Integer), leaves enRet at its
    ''' default 0, which is DbType.AnsiString.
    ''' </summary>
    Public Shared Function GetDbTypeByType(pType As Type) As DbType
        Dim enRet As DbType

        Select Case True
            Case pType.Equals(GetType(String))
                enRet = DbType.String
            Case pType.Equals(GetType(Short))
                enRet = DbType.Int16
            Case pType.Equals(GetType(Int16))
                enRet = DbType.Int16
            Case pType.Equals(GetType(Integer))
                enRet = DbType.Int32
            Case pType.Equals(GetType(Int32))
                enRet = DbType.Int32
            Case pType.Equals(GetType(Long))
                enRet = DbType.Int64
            Case pType.Equals(GetType(Int64))
                enRet = DbType.Int64
            Case pType.Equals(GetType(Double))
                enRet = DbType.Double
            Case pType.Equals(GetType(Decimal))
                enRet = DbType.Decimal
            Case pType.Equals(GetType(Single))
                enRet = DbType.Single
            Case pType.Equals(GetType(Guid))
                enRet = DbType.Guid
            Case pType.Equals(GetType(Boolean))
                enRet = DbType.Boolean
            Case pType.Equals(GetType(Byte))
                enRet = DbType.Byte
            Case pType.Equals(GetType(Byte()))
                enRet = DbType.Binary
            Case pType.Equals(GetType(Date))
                enRet = DbType.DateTime
            Case pType.Equals(GetType(DateTime))
                enRet = DbType.DateTime
        End Select
        Return enRet
    End Function

    ''' <summary>
    ''' Lets SqlParameter translate the DbType into a SqlDbType and prints that name in lower case:
    ''' Integer gives "int", Guid "uniqueidentifier", Byte() "varbinary", and an unlisted type, via
    ''' AnsiString, "varchar". Strings come out as "nvarchar(max)" rather than the bare "nvarchar".
    ''' </summary>
    Public Shared Function GetSqlDbTypeString(typ As Type) As String
        Dim enSqlType As SqlDbType = (New SqlClient.SqlParameter() With {.DbType = GetDbTypeByType(typ)}).SqlDbType

        If enSqlType = SqlDbType.NVarChar Then
            Return "nvarchar(max)"
        Else
            Return enSqlType.ToString().ToLower()
        End If
    End Function

    ''' <summary>
    ''' Stores text into a DataRow field, converted according to the column's DataType. The column
    ''' must exist; an unknown name makes Columns return Nothing, and reading DataType then throws
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Sub ValToField(pRow As DataRow, pstrFieldName As String, pstrValue As String)
        Dim oColumn As DataColumn = pRow.Table.Columns(pstrFieldName)

        If oColumn.DataType.Equals(GetType(String)) Then
            ' MaxLength is -1 when the column has no limit. Otherwise longer text is cut, e.g.
            ' "abcdef" in a column of MaxLength 4 becomes "abcd".
            If oColumn.MaxLength > -1 AndAlso pstrValue IsNot Nothing AndAlso pstrValue.Length > oColumn.MaxLength Then
                pstrValue = pstrValue.Substring(0, oColumn.MaxLength)
            End If
            ' Columns that allow DBNull get DBNull for Nothing or "" via Str2N; other columns
            ' receive the string as given.
            If oColumn.AllowDBNull Then
                pRow(oColumn) = Str2N(pstrValue)
            Else
                pRow(oColumn) = pstrValue
            End If
        ElseIf oColumn.DataType.Equals(GetType(Boolean)) Then
            ' Numeric text counts as True when non-zero, so "0" is False and "2" is True; any
            ' other text counts as True when it is not empty. The value must not be Nothing here,
            ' or Length throws.
            If IsNumeric(pstrValue) Then
                pRow(oColumn) = Val(pstrValue) <> 0
            Else
                pRow(oColumn) = pstrValue.Length > 0
            End If
        ElseIf oColumn.DataType.Equals(GetType(Date)) Or oColumn.DataType.Equals(GetType(DateTime)) Then
            ' Empty text stores DBNull where the column allows it. Other text is parsed by CDate
            ' with the current culture, which throws InvalidCastException when it cannot parse it.
            If pstrValue.Length = 0 Then
                If oColumn.AllowDBNull Then
                    pRow(oColumn) = DBNull.Value
                Else
                    pRow(oColumn) = 0
                End If
            Else
                pRow(oColumn) = CDate(pstrValue)
            End If
        Else
            ' All remaining column types receive the Double from Val, which the DataRow converts
            ' to the column type. Val stops at the first character it cannot read, so "12,5"
            ' becomes 12.
            pRow(oColumn) = Val(pstrValue)
        End If
    End Sub

    <Obsolete("Diese Funktion ist veraltet. Bitte den entsprechenden .net Datentyp date? verwenden.(11.12.17/AB,CD)")>
    Public Shared Function IsEmptyDate(pDate As Date) As Boolean
        If pDate.Equals(Date.FromOADate(0)) Then
            Return True
        Else
            Return pDate.Equals(Date.MinValue)
        End If
    End Function

    ''' <summary>
    ''' Turns the empty-date sentinels into DBNull for writing, the counterpart of the zero date
    ''' that N2Date returns for DBNull.
    ''' </summary>
    Public Shared Function Date2N(pDate As Date) As Object
        If IsEmptyDate(pDate) Then
            Return DBNull.Value
        Else
            Return pDate
        End If
    End Function

    <Obsolete("Alternative nova.types.DBDate() oder .ToString verwenden (AB: 16.05.08)")>
    Public Shared Function N2Date(Value As Object) As Date
        If TypeOf Value Is Date Or TypeOf Value Is DateTime Then
            Return Date.Parse(CStr(Value))
        Else
            Return Date.FromOADate(N2Dbl(Value))
        End If
    End Function

#End Region

#Region "Methods: validation"

    ''' <summary>
    ''' Case-insensitive match. The pattern decides whether the whole string must match:
    ''' RegExPatterns.eMail, Internet and GUID are anchored with ^ and $, while the fragments are
    ''' not.
    ''' </summary>
    Public Shared Function IsValidForPattern(pstrCheckString As String, pstrPattern As String) As Boolean
        Return Regex.IsMatch(pstrCheckString, pstrPattern, RegexOptions.IgnoreCase)
    End Function

    Public Shared Function IsValidInternetAddress(pstrCheckString As String, Optional pbIncludeProtocol As Boolean = False) As Boolean
        Dim strPattern As String = "^http://((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)/?([\w-\.]+)?$"
        If Not pbIncludeProtocol Then
            strPattern = strPattern.Replace("http://", "")
        End If
        Return Regex.IsMatch(pstrCheckString, strPattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Accepts one address or several separated by ";" and returns False at the first entry that
    ''' fails. A trailing ";" leaves an empty last entry, which fails the pattern.
    ''' </summary>
    Public Shared Function IsValidEMailAddress(pstrCheckString As String, Optional pbIncludeProtocol As Boolean = False) As Boolean
        Dim strPattern As String = "^mailto:([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3})|([\w-\.]+)([a-zA-Z0-9]{2,4})?)$"
        If Not pbIncludeProtocol Then
            strPattern = strPattern.Replace("mailto:", "")
        End If
        Dim intPos As Integer
        Dim strDomain As String

        For Each strAddress As String In Split(pstrCheckString, ";")
            If Not Regex.IsMatch(strAddress, strPattern, RegexOptions.IgnoreCase) Then Return False
            ' Beyond the pattern, the whole entry needs at least 7 characters, and the part after
            ' "@" at least 5.
            If strAddress.Length < 7 Then Return False
            intPos = strAddress.IndexOf("@")
            ' intPos is the first "@"; the pattern admits only one, since "@" lies outside the
            ' name and domain classes.
            strDomain = strAddress.Substring(intPos + 1, strAddress.Length - intPos - 1)
            If strDomain.Length < 5 Then Return False
            If strDomain.IndexOf(".") = 0 Then Return False
            ' The first dot in the domain must sit at index 2 or later. This also rejects a domain
            ' with no dot, where IndexOf gives -1.
            If strDomain.IndexOf(".") < 2 Then Return False
            ' At least two characters must follow the last dot. Worked: domain "cd.ef" passes with
            ' length 5, first dot at 2 and 5 - 2 = 3; "c.de" fails on length 4, and "abc.d" on 5 -
            ' 3 = 2.
            If strDomain.Length - strDomain.LastIndexOf(".") < 3 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Accepts only the plain 36-character form; braced text, or 32 characters without hyphens,
    ''' fails and makes N2Guid return Guid.Empty.
    ''' </summary>
    Public Shared Function IsValidGUID(pstrCheckString As String) As Boolean
        Dim strPattern As String = "^[A-Z0-9]{8}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{12}$"
        Return Regex.IsMatch(pstrCheckString, strPattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Compares, ignoring case, against every culture's full name and two-letter language code, so
    ''' "de-de" and "DE" both match. An empty string matches the invariant culture, whose Name is
    ''' empty; Nothing throws at ToUpper.
    ''' </summary>
    Public Shared Function IsValidCulture(pstrName As String) As Boolean
        pstrName = pstrName.ToUpper()
        Dim oCulture As Globalization.CultureInfo

        For Each oCulture In Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.AllCultures)
            If oCulture.Name.ToUpper().Equals(pstrName) Then Return True
            If oCulture.TwoLetterISOLanguageName.ToUpper().Equals(pstrName) Then Return True
        Next
        Return False
    End Function

    Public Shared Function IsValidDecimalNumber(text As String, character As Char, cursorPosition As Integer, selectionLength As Integer, decimalPlaces As Integer) As Boolean
        Return IsValidDecimalNumber(text, character, cursorPosition, selectionLength, decimalPlaces, Nothing)
    End Function

    ''' <summary>
    ''' Decides whether a key press in a numeric text box may be accepted, by building the text as
    ''' it would look afterwards and testing that. Input that cannot parse yet, the empty string or
    ''' a lone sign, is accepted so typing can continue.
    ''' </summary>
    Public Shared Function IsValidDecimalNumber(text As String, character As Char, cursorPosition As Integer, selectionLength As Integer, decimalPlaces As Integer, maxValue As Decimal?) As Boolean
        Dim newText As String = text

        ' Character code 8 is Backspace: it deletes the selection if there is one, otherwise the
        ' character before the cursor. At cursor 0 with no selection the text stays unchanged.
        If Asc(character) = 8 Then
            If selectionLength > 0 Then
                newText = newText.Remove(cursorPosition, selectionLength)
            ElseIf cursorPosition > 0 Then
                newText = newText.Remove(cursorPosition - 1, 1)
            End If
        Else
            ' Any other character replaces the selection and is inserted at the cursor, e.g. "12"
            ' with cursor 2 and "5" becomes "125".
            If selectionLength > 0 Then
                newText = newText.Remove(cursorPosition, selectionLength)
            End If
            newText = newText.Insert(cursorPosition, CStr(character))
        End If

        If newText.Equals(String.Empty) Then
            Return True
        ElseIf newText.Equals(Globalization.NumberFormatInfo.CurrentInfo.PositiveSign) OrElse newText.Equals(Globalization.NumberFormatInfo.CurrentInfo.NegativeSign) Then
            Return True
        Else
            Dim decValue As Decimal
            ' With Nothing as provider, the current culture's decimal and group separators apply.
            ' Leading sign, decimal point and group separators are allowed; spaces, exponents and
            ' currency symbols are not.
            Dim enStyles As Globalization.NumberStyles = Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint Or Globalization.NumberStyles.AllowThousands
            If Decimal.TryParse(newText, enStyles, Nothing, decValue) Then
                ' "125" with maxValue 100 is rejected here; the decimal-place test runs only for
                ' values within the bound.
                If maxValue.HasValue AndAlso decValue > maxValue.Value Then
                    Return False
                Else
                    ' The count that Extensions.DecimalExtensions.GetDecimalPlaces returns for the
                    ' parsed value must not exceed decimalPlaces.
                    Return Extensions.DecimalExtensions.GetDecimalPlaces(decValue, True) <= decimalPlaces
                End If
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Lets ColorTranslator.FromHtml decide, so "#FF0000" and named colours such as "Red" pass.
    ''' When it throws, including for Nothing, the Catch clears the exception and the function ends
    ''' with the Boolean default, False.
    ''' </summary>
    Public Shared Function IsValidHTMLColor(pstrColor As String) As Boolean
        Try
            If pstrColor.Length = 0 Then Return False
            ColorTranslator.FromHtml(pstrColor)
            Return True
        Catch ex As Exception
            ex = Nothing
        End Try
    End Function

#End Region

#Region "Methods: time stamps"

    <Obsolete("Wird von der Signatur GetTimeStamp(date, format) bzw. GetTimeStamp(date, format, Separator) ersetzt")>
    Public Shared Function GetTimeStamp(Optional pstrDateTimeSeparator As String = "") As String
        Return GetTimeStamp(DateTime.Now, pstrDateTimeSeparator)
    End Function

    <Obsolete("Wird von der Signatur GetTimeStamp(date, format) bzw. GetTimeStamp(date, format, Separator) ersetzt")>
    Public Shared Function GetTimeStamp(pDateTime As Date, Optional pstrDateTimeSeparator As String = "") As String
        Return Format(pDateTime.Year, "0000") & Format(pDateTime.Month, "00") & Format(pDateTime.Day, "00") & pstrDateTimeSeparator &
            Format(pDateTime.Hour, "00") & Format(pDateTime.Minute, "00") & Format(pDateTime.Second, "00") & Format(pDateTime.Millisecond, "0000")
    End Function

    Public Shared Function GetTimeStamp(pdatDate As Date, penFormat As TimeStampFormatID) As String
        Return GetTimeStamp(pdatDate, penFormat, TimeStampSeparatorID.NoSeparator)
    End Function

    ''' <summary>
    ''' Uses the format enum's member name as a custom date format, with the separator placed
    ''' between each run of equal letters. Example: yyyyMMddHHmmssfff with Minus gives
    ''' "yyyy-MM-dd-HH-mm-ss-fff", and yyMMdd with Point gives "yy.MM.dd".
    ''' </summary>
    Public Shared Function GetTimeStamp(pdatDate As Date, penFormat As TimeStampFormatID, penSeparator As TimeStampSeparatorID) As String
        Dim strFormat As String
        ' chrLast starts as the null character, so the first letter gets no separator in front of
        ' it.
        Dim chrLast As Char
        Dim chrSeparator As Char
        Dim chrCurrent As Char

        Select Case penSeparator
            Case TimeStampSeparatorID.NoSeparator
            Case TimeStampSeparatorID.Point
                chrSeparator = "."c
            Case TimeStampSeparatorID.Minus
                chrSeparator = "-"c
            Case TimeStampSeparatorID.Underscore
                chrSeparator = "_"c
            Case Else
                ' An undefined separator value throws here, before any format is built.
                Throw New Exception("Unbekannter Separator [" & GetEnumValueName(penSeparator) & "]")
        End Select

        If penSeparator = TimeStampSeparatorID.NoSeparator Then
            strFormat = GetEnumValueName(penFormat)
        Else
            For Each chrCurrent In GetEnumValueName(penFormat)
                If chrLast <> Nothing AndAlso chrCurrent <> chrLast Then
                    strFormat &= chrSeparator
                End If
                strFormat &= chrCurrent
                chrLast = chrCurrent
            Next
        End If
        ' ".", "-" and "_" are literal characters in custom date formats, so the separators reach
        ' the output unchanged.
        Return pdatDate.ToString(strFormat)
    End Function

#End Region

#Region "Methods: strings"

    ''' <summary>
    ''' Counts occurrences of pstrChar, which may be longer than one character. Each new search
    ''' starts one position after the last hit, so overlaps count: "aaa" holds "aa" twice and
    ''' "a;b;c" holds ";" twice. IndexOf here compares using the current culture.
    ''' </summary>
    Public Shared Function CharCount(pstrIn As String, pstrChar As String) As Long
        Dim lngRet As Long
        Dim intPos As Integer

        Do While intPos > -1
            intPos = pstrIn.IndexOf(pstrChar, intPos)
            If intPos = -1 Then Exit Do
            lngRet += 1
            intPos += 1
        Loop
        Return lngRet
    End Function

    <Obsolete("Unter Umständen werden hier nicht alle Platzhalter gefunden. Es ist die Funktion ""GetPlaceholders2"" zu verwenden.")>
    Public Shared Function GetPlaceholder(pstrCompleteString As String, Optional pstrBegin As String = "(", Optional pstrEnd As String = ")") As String
        Dim intStart As Integer = InStr(1, pstrCompleteString, pstrBegin)
        Dim intEnd As Integer = InStrRev(pstrCompleteString, pstrEnd)

        If intStart = 0 Or intStart = Len(pstrCompleteString) Then
            Return Nothing
        ElseIf intEnd <= intStart Then
            Return Nothing
        ElseIf intEnd = 0 Then
            Return Mid(pstrCompleteString, intStart + 1)
        Else
            Return Mid(pstrCompleteString, intStart + 1, intEnd - intStart - 1)
        End If
    End Function

    <Obsolete("Unter Umständen werden hier nicht alle Platzhalter gefunden. Es ist die Funktion ""GetPlaceholders2"" zu verwenden.")>
    Public Shared Function GetPlaceholders(pstrCompleteString As String, Optional pstrBegin As String = "(", Optional pstrEnd As String = ")") As String()
        ' Builds a regex by putting a backslash before each delimiter, which fits a single special
        ' character such as "%" or "(". The class between them accepts word characters,
        ' whitespace, "=", ":", "&" and "|". So "%APP%" yields "APP", while a slash or dot between
        ' the markers prevents a match.
        Dim strPattern As String = "\" & pstrBegin & "[\w|\=|\:|\||\&\s]+\" & pstrEnd
        Dim oRegex As New Regex(strPattern)
        Dim l As Integer
        Dim oMatch As Match
        ' Matches do not overlap: "%TEMP%\%APP%" gives "%TEMP%" and "%APP%", while "%A%B%" gives
        ' only "%A%".
        Dim colMatches As MatchCollection = oRegex.Matches(pstrCompleteString)
        Dim aRet(colMatches.Count - 1) As String

        For l = 0 To colMatches.Count - 1
            oMatch = colMatches(l)
            ' Every occurrence of either marker is removed from the match, leaving the bare name.
            aRet(l) = oMatch.Value.Replace(pstrBegin, "").Replace(pstrEnd, "")
        Next
        Return aRet
    End Function

    <Obsolete("Wenn pstrBegin.Lenght>1 oder pstrEnd.Lenght>1 dann wird nicht der richtige Platzhalter gefunden bzw. zurückgegeben. Es ist die Funktion ""GetPlaceholders3"" zu verwenden.")>
    Public Shared Function GetPlaceholders2(pstrCompleteString As String, pstrBegin As String, pstrEnd As String) As String()
        Dim intStart, intEnd As Integer
        Dim lstRet As New List(Of String)

        If String.IsNullOrEmpty(pstrCompleteString) Then Return lstRet.ToArray()
        Do
            intStart = pstrCompleteString.IndexOf(pstrBegin)
            If intStart = -1 Then Exit Do
            pstrCompleteString = pstrCompleteString.Substring(intStart + 1)
            intEnd = pstrCompleteString.IndexOf(pstrEnd)
            If intEnd = -1 Then Exit Do
            lstRet.Add(pstrCompleteString.Substring(0, intEnd))
            pstrCompleteString = pstrCompleteString.Substring(intEnd + 1)
        Loop
        Return lstRet.ToArray()
    End Function

    ''' <summary>
    ''' Searches ordinally and skips the full length of both markers, so multi-character markers
    ''' work. "Hi {{n}}, {{id}}" with "{{" and "}}" yields "n" and "id". Nothing or "" gives an
    ''' empty array.
    ''' </summary>
    Public Shared Function GetPlaceholders3(completeString As String, beginString As String, endString As String) As String()
        Dim startIndex, endIndex As Integer
        Dim placeholders As New List(Of String)

        If String.IsNullOrEmpty(completeString) Then Return placeholders.ToArray()
        Do
            startIndex = completeString.IndexOf(beginString, StringComparison.Ordinal)
            If startIndex = -1 Then Exit Do
            completeString = completeString.Substring(startIndex + beginString.Length)
            endIndex = completeString.IndexOf(endString, StringComparison.Ordinal)
            If endIndex = -1 Then Exit Do
            placeholders.Add(completeString.Substring(0, endIndex))
            completeString = completeString.Substring(endIndex + endString.Length)
            ' The loop goes on only while another end marker remains in the rest of the text,
            ' since without one no further placeholder could be completed.
            endIndex = completeString.IndexOf(endString, StringComparison.Ordinal)
        Loop While endIndex <> -1
        Return placeholders.ToArray()
    End Function

    ''' <summary>
    ''' Keeps the entries that still hold text after spaces, CR and LF are removed; tabs count as
    ''' text. The result grows by one slot per kept entry. It is Nothing, not an empty array, when
    ''' nothing is kept, and a Nothing entry throws at Replace.
    ''' </summary>
    Public Shared Function RemoveEmptyStrings(pstrKeys() As String) As String()
        Dim strKey As String
        Dim aRet() As String = Nothing

        For Each strKey In pstrKeys
            If strKey.Replace(" ", "").Replace(vbCr, "").Replace(vbLf, "").Length > 0 Then
                If aRet Is Nothing Then
                    ReDim aRet(0)
                Else
                    ReDim Preserve aRet(aRet.Length)
                End If
                aRet(aRet.Length - 1) = strKey
            End If
        Next
        Return aRet
    End Function

    ''' <summary>
    ''' Turns every LF not already preceded by CR into CRLF and leaves existing CRLF pairs alone:
    ''' "a" LF "b" CR LF "c" becomes "a" CR LF "b" CR LF "c". Nothing is returned as Nothing.
    ''' </summary>
    Public Shared Function ReplaceSingleLF_With_CrLf(pstrText As String) As String
        Dim strRet As String
        Dim intPos As Integer
        Dim intStart As Integer

        If pstrText Is Nothing Then Return pstrText
        strRet = pstrText
        Do
            intPos = strRet.IndexOf(vbLf, intStart)
            If intPos = -1 Then Exit Do
            ' At position 0 there is no preceding character to test, so a CR is simply put in
            ' front.
            If intPos = 0 Then
                strRet = vbCrLf & strRet.Substring(1)
            ElseIf strRet.Substring(intPos - 1, 1) <> vbCr Then
                strRet = strRet.Substring(0, intPos) & vbCrLf & strRet.Substring(intPos + 1)
                intStart = intPos
            End If
            ' Searching resumes just after the position found. After an insertion, that LF has
            ' moved one place right, so the next round finds it again, sees the CR before it and
            ' moves on.
            intStart = intPos + 1
        Loop
        Return strRet
    End Function

    ''' <summary>
    ''' Cuts to at most pintMaxLength characters without touching whitespace, e.g. "abcdef" with 4
    ''' gives "abcd"; Nothing stays Nothing. A negative maximum makes Substring throw for any other
    ''' text.
    ''' </summary>
    Public Shared Function Trim2MaxLength(pstrValue As String, pintMaxLength As Integer) As String
        If pstrValue Is Nothing Then
            Return Nothing
        ElseIf pstrValue.Length > pintMaxLength Then
            Return pstrValue.Substring(0, pintMaxLength)
        Else
            Return pstrValue
        End If
    End Function

    ''' <summary>
    ''' Returns the declared name of the value, or Nothing when it matches no member, e.g. a
    ''' combination of flags that has no named member.
    ''' </summary>
    Public Shared Function GetEnumValueName(pValue As [Enum]) As String
        Return [Enum].GetName(pValue.GetType(), pValue)
    End Function

    ''' <summary>
    ''' A fresh NumberFormatInfo carries invariant settings, so "." is always the decimal point:
    ''' 1234.5 gives "1234.5" in every culture.
    ''' </summary>
    Public Shared Function Value2String(pValue As Double) As String
        Dim oFormat As New Globalization.NumberFormatInfo()
        oFormat.NumberGroupSeparator = ""
        oFormat.NumberDecimalSeparator = "."
        Return pValue.ToString(oFormat)
    End Function

    ''' <summary>
    ''' Swaps keys and values, leaving out entries whose value is Nothing. Two keys sharing one
    ''' value, such as a = 1 and b = 1, make Add throw ArgumentException.
    ''' </summary>
    Public Shared Function ToggleHashTable(pHashTable As Hashtable) As Hashtable
        Dim oKey As Object
        Dim htRet As New Hashtable

        For Each oKey In pHashTable.Keys
            If pHashTable(oKey) IsNot Nothing Then
                htRet.Add(pHashTable(oKey), oKey)
            End If
        Next
        Return htRet
    End Function

#End Region

#Region "Method: IsDll()"

    ''' <summary>
    ''' Upper-cases the extension of the Location returned by Utility.Reflector.Main() and compares
    ''' it with ".DLL".
    ''' </summary>
    Public Shared Function IsDll() As Boolean
        Dim strExt As String
        strExt = Path.GetExtension(Utility.Reflector.Main().Location).ToUpper()
        Return strExt = ".DLL"
    End Function

#End Region




#Region "GetMimeTypes"

    Public Enum MIMETypeSourceID
        Registry = 1
        NovaToolsList = 2
    End Enum

    ''' <summary>
    ''' Each source wants a different key form: the registry needs a leading dot, while the table
    ''' needs no dot and upper case. "pdf" becomes ".pdf" for the registry and "PDF" for the table,
    ''' where it gives "application/pdf".
    ''' </summary>
    Public Shared Function GetMIMEType(pstrExtension As String, penMIMETypeSource As MIMETypeSourceID, _
                                pbUseOctetStreamAsDefault As Boolean) As String
        Dim strRet As String
        Select Case penMIMETypeSource
            Case MIMETypeSourceID.Registry
                If pstrExtension.StartsWith(".") = False Then pstrExtension = "." & pstrExtension
                strRet = Tools.GetMIMEType_Registry(pstrExtension)
            Case MIMETypeSourceID.NovaToolsList
                If pstrExtension.StartsWith(".") = True Then pstrExtension = pstrExtension.Substring(1)
                strRet = Tools.GetMIMEType_List(pstrExtension.ToUpper())
            Case Else
                Throw New Exception("Unbekannte MIME-Source [" & System.Enum.GetName(GetType(MIMETypeSourceID), penMIMETypeSource) & "]")
        End Select

        ' An unknown extension yields Nothing unless the octet-stream default is requested.
        If pbUseOctetStreamAsDefault = True Then
            If strRet Is Nothing Then strRet = "application/octet-stream"
        End If
        Return strRet
    End Function

    ''' <summary>
    ''' Reads the "Content Type" value of the extension's key under HKEY_CLASSES_ROOT; a missing key
    ''' or value gives Nothing.
    ''' </summary>
    Private Shared Function GetMIMEType_Registry(pstrExtension As String) As String
        Dim regHKCR As Microsoft.Win32.RegistryKey
        regHKCR = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(pstrExtension)
        If regHKCR Is Nothing Then Return Nothing
        If regHKCR.GetValue("Content Type") Is Nothing Then Return Nothing
        Return CStr(regHKCR.GetValue("Content Type"))
    End Function
    ''' <summary>
    ''' The table is built anew on every call. The dictionary uses the default case-sensitive
    ''' comparer, so GetMIMEType upper-cases the extension to meet keys written in upper case.
    ''' </summary>
    Private Shared Function GetMIMEType_List(pstrExtension As String) As String
        Dim hashMIMETypes As Generic.Dictionary(Of String, String)
        hashMIMETypes = New Generic.Dictionary(Of String, String)
        With hashMIMETypes
            .Add("RA", "audio/x-pn-realaudio")
            .Add("MID", "audio/mid")
            .Add("RMI", "audio/mid")
            .Add("AIFF", "audio/aiff")
            .Add("SND", "audio/basic")
            .Add("AU2", "audio/basic")
            .Add("WAV", "audio/wav")
            .Add("M3U", "audio/x-mpegurl")
            .Add("AIFC", "audio/aiff")
            .Add("RAM", "audio/x-pn-realaudio")
            .Add("MP3", "audio/mpeg")
            .Add("AIF", "audio/x-aiff")
            .Add("MHTML", "message/rfc822")
            .Add("MHT", "message/rfc822")
            .Add("NWS", "message/rfc822")
            .Add("EML", "message/rfc822")
            .Add("XOF", "x-world/x-vrml")
            .Add("WRZ2", "x-world/x-vrml")
            .Add("XAF", "x-world/x-vrml")
            .Add("FLR", "x-world/x-vrml")
            .Add("WRL", "x-world/x-vrml")
            .Add("ASX", "video/x-ms-asf")
            .Add("MPEG", "video/mpeg")
            .Add("MPA", "video/mpeg")
            .Add("QT", "video/quicktime")
            .Add("MPV2", "video/mpeg")
            .Add("IVF", "video/x-ivf")
            .Add("M1V", "video/mpeg")
            .Add("MOVIE", "video/x-sgi-movie")
            .Add("LSF", "video/x-la-asf")
            .Add("ASR", "video/x-ms-asf")
            .Add("LSX", "video/x-la-asf")
            .Add("MPE", "video/mpeg")
            .Add("MP2", "video/mpeg")
            .Add("MOV", "video/quicktime")
            .Add("MPG", "video/mpeg")
            .Add("AVI", "video/x-msvideo")
            .Add("ASF", "video/x-ms-asf")
            .Add("XML", "text/xml")
            .Add("323", "text/h323")
            .Add("TSV", "text/tab-separated-values")
            .Add("VCF", "text/x-vcard")
            .Add("HTC", "text/x-component")
            .Add("HTT", "text/webviewhtml")
            .Add("H", "text/plain")
            .Add("ULS", "text/iuls")
            .Add("STM", "text/html")
            .Add("ETX", "text/x-setext")
            .Add("TXT", "text/plain")
            .Add("XSL", "text/xml")
            .Add("HTML", "text/html")
            .Add("HTM", "text/html")
            .Add("SCT", "text/scriptlet")
            .Add("C", "text/plain")
            .Add("BAS", "text/plain")
            .Add("CSS", "text/css")
            .Add("RTX", "text/richtext")
            .Add("TIFF", "image/tiff")
            .Add("RGB", "image/x-rgb")
            .Add("PPM", "image/x-portable-pixmap")
            .Add("COD", "image/cis-cod")
            .Add("CMX", "image/x-cmx")
            .Add("PBM", "image/x-portable-bitmap")
            .Add("IEF", "image/ief")
            .Add("JPEG", "image/jpeg")
            .Add("DIB", "image/bmp")
            .Add("PNM", "image/x-portable-anymap")
            .Add("JFIF", "image/pjpeg")
            .Add("JPE", "image/jpeg")
            .Add("TIF", "image/tiff")
            .Add("XBM", "image/x-xbitmap")
            .Add("JPG", "image/jpeg")
            .Add("RAS", "image/x-cmu-raster")
            .Add("XPM", "image/x-xpixmap")
            .Add("ICO", "image/x-icon")
            .Add("GIF", "image/gif")
            .Add("XWD", "image/x-xwindowdump")
            .Add("PGM", "image/x-portable-graymap")
            .Add("BMP", "image/bmp")
            .Add("SVG", "image/svg+xml")
            .Add("PNG", "image/png")
            .Add("SV4CRC", "application/x-sv4crc")
            .Add("SPC", "application/x-pkcs7-certificates")
            .Add("PMC", "application/x-perfmon")
            .Add("CRD", "application/x-mscardfile")
            .Add("ISP", "application/x-internet-signup")
            .Add("HTA", "application/hta")
            .Add("P7R", "application/x-pkcs7-certreqresp")
            .Add("MNY", "application/x-msmoney")
            .Add("CLP", "application/x-msclip")
            .Add("BIN", "application/octet-stream")
            .Add("P7B", "application/x-pkcs7-certificates")
            .Add("GZ", "application/x-gzip")
            .Add("DVI", "application/x-dvi")
            .Add("CPIO", "application/x-cpio")
            .Add("XLM", "application/vnd.ms-excel")
            .Add("SETREG", "application/set-registration-initiation")
            .Add("EPS", "application/postscript")
            .Add("P7S", "application/pkcs7-signature")
            .Add("EVY", "application/envoy")
            .Add("MAN", "application/x-troff-man")
            .Add("PMW", "application/x-perfmon")
            .Add("III", "application/x-iphone")
            .Add("CSH", "application/x-csh")
            .Add("Z", "application/x-compress")
            .Add("WPS", "application/vnd.ms-works")
            .Add("PS", "application/postscript")
            .Add("P7C", "application/pkcs7-mime")
            .Add("DOT", "application/msword")
            .Add("DOC", "application/msword")
            .Add("TEXI", "application/x-texinfo")
            .Add("MVB", "application/x-msmediaview")
            .Add("HDF", "application/x-hdf")
            .Add("MDB", "application/x-msaccess")
            .Add("STL", "application/vndms-pkistl")
            .Add("SETPAY", "application/set-payment-initiation")
            .Add("MS", "application/x-troff-ms")
            .Add("TCL", "application/x-tcl")
            .Add("SHAR", "application/x-shar")
            .Add("SH", "application/x-sh")
            .Add("NC", "application/x-netcdf")
            .Add("HLP", "application/winhlp")
            .Add("ODA", "application/oda")
            .Add("SIT", "application/x-stuffit")
            .Add("DIR", "application/x-director")
            .Add("MPP", "application/vnd.ms-project")
            .Add("XLA", "application/vnd.ms-excel")
            .Add("AXS", "application/olescript")
            .Add("ODS", "application/oleobject")
            .Add("WRI", "application/x-mswrite")
            .Add("PUB", "application/x-mspublisher")
            .Add("INS", "application/x-internet-signup")
            .Add("WKS", "application/vnd.ms-works")
            .Add("XLS", "application/vnd.ms-excel")
            .Add("XLSX", "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet")
            .Add("XLTX", "application/vnd.openxmlformats-officedocument.spreadsheetml.template")
            .Add("POTX", "application/vnd.openxmlformats-officedocument.presentationml.template")
            .Add("PPSX", "application/vnd.openxmlformats-officedocument.presentationml.slideshow")
            .Add("PPTX", "application/vnd.openxmlformats-officedocument.presentationml.presentation")
            .Add("SLDX", "application/vnd.openxmlformats-officedocument.presentationml.slide")
            .Add("DOCX", "application/vnd.openxmlformats-officedocument.wordprocessingml.document")
            .Add("DOTX", "application/vnd.openxmlformats-officedocument.wordprocessingml.template")
            .Add("AI", "application/postscript")
            .Add("CRL", "application/pkix-crl")
            .Add("ME", "application/x-troff-me")
            .Add("PML", "application/x-perfmon")
            .Add("TRM", "application/x-msterminal")
            .Add("M13", "application/x-msmediaview")
            .Add("JS", "application/x-javascript")
            .Add("DXR", "application/x-director")
            .Add("XLT", "application/vnd.ms-excel")
            .Add("XLC", "application/vnd.ms-excel")
            .Add("P10", "application/pkcs10")
            .Add("HQX", "application/mac-binhex40")
            .Add("SPL", "application/futuresplash")
            .Add("ZIP", "application/x-zip-compressed")
            .Add("CER", "application/x-x509-ca-cert")
            .Add("WMF", "application/x-msmetafile")
            .Add("M14", "application/x-msmediaview")
            .Add("LATEX", "application/x-latex")
            .Add("WCM", "application/vnd.ms-works")
            .Add("DER", "application/x-x509-ca-cert")
            .Add("PFX", "application/x-pkcs12")
            .Add("P12", "application/x-pkcs12")
            .Add("TEXINFO", "application/x-texinfo")
            .Add("XLW", "application/vnd.ms-excel")
            .Add("PDF", "application/pdf")
            .Add("GTAR", "application/x-gtar")
            .Add("DCR", "application/x-director")
            .Add("PPS", "application/vnd.ms-powerpoint")
            .Add("P7M", "application/pkcs7-mime")
            .Add("T", "application/x-troff")
            .Add("ROFF", "application/x-troff")
            .Add("TAR", "application/x-tar")
            .Add("SCD", "application/x-msschedule")
            .Add("PKO", "application/vndms-pkipko")
            .Add("SST", "application/vndms-pkicertstore")
            .Add("PPT", "application/vnd.ms-powerpoint")
            .Add("EXE", "application/octet-stream")
            .Add("FIF", "application/fractals")
            .Add("src", "application/x-wais-source")
            .Add("TR", "application/x-troff")
            .Add("PMR", "application/x-perfmon")
            .Add("PMA", "application/x-perfmon")
            .Add("DLL", "application/x-msdownload")
            .Add("BCPIO", "application/x-bcpio")
            .Add("WDB", "application/vnd.ms-works")
            .Add("POT", "application/vnd.ms-powerpoint")
            .Add("RTF", "application/rtf")
            .Add("PRF", "application/pics-rules")
            .Add("CRT", "application/x-x509-ca-cert")
            .Add("USTAR", "application/x-ustar")
            .Add("TEX", "application/x-tex")
            .Add("SV4CPIO", "application/x-sv4cpio")
            .Add("TGZ", "application/x-compressed")
            .Add("CDF", "application/x-cdf")
            .Add("CAT", "application/vndms-pkiseccat")
            .Add("ACX", "application/internet-property-stream")
        End With

        If hashMIMETypes.ContainsKey(pstrExtension) Then
            Return hashMIMETypes.Item(pstrExtension)
        Else
            Return Nothing
        End If
    End Function


#End Region

#Region "Methods: paths"

    ''' <summary>
    ''' Resolve a Path that contains the following placeholders:
    ''' </summary>
    ''' <param name="pstrPath">%Exe%: Path to Application Executable</param>
    ''' <param name="pstrPath">%APP%: Path to Application Executable</param>
    Public Shared Function ResolvePath(pstrPath As String, pstrBaseDirectory As String) As String
        Dim strRet As String
        Dim strPatt As String
        Dim strRepl As String
        Dim strPlaceholder As String

        ' Each %NAME% found by GetPlaceholders is replaced. CULTURE becomes the UI culture's
        ' two-letter language code, LCID its numeric LCID, and any other name besides APP and EXE
        ' the environment variable of that name. A name with no such variable leaves its
        ' placeholder in the text.
        strRet = pstrPath
        strPatt = "%"
        For Each strPlaceholder In Tools.GetPlaceholders(pstrPath, strPatt, strPatt)
            Select Case strPlaceholder.ToUpper()
                Case "APP", "EXE"
                    strRepl = Tools.AddDirSep(pstrBaseDirectory)
                Case "CULTURE"
                    strRepl = Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
                Case "LCID"
                    strRepl = Threading.Thread.CurrentThread.CurrentUICulture.LCID.ToString()
                Case Else
                    strRepl = Environment.GetEnvironmentVariable(strPlaceholder)
            End Select
            If strRepl IsNot Nothing Then
                ' A trailing separator is removed from the replacement, so "%APP%\data" does not
                ' come out with a doubled separator.
                If strRepl.EndsWith("/") Or strRepl.EndsWith("\") Then strRepl = strRepl.Substring(0, strRepl.Length - 1)
                ' String.Replace is ordinal and case-sensitive, but it receives the placeholder
                ' exactly as matched, so "%app%" is replaced as written.
                strRet = strRet.Replace(strPatt & strPlaceholder & strPatt, strRepl)
            End If
        Next
        ' Path.Combine returns the second path unchanged when it is rooted, so an absolute result
        ' wins over the base, and a relative one is placed under it. With base "C:\Prog",
        ' "%APP%\cfg" gives "C:\Prog\cfg\" and "data\x.ini" gives "C:\Prog\data\x.ini".
        Dim path = System.IO.Path.Combine(Tools.AddDirSep(pstrBaseDirectory), strRet)
        ' A result without an extension is taken as a directory and gets a trailing separator; a
        ' directory name containing a dot, such as "v1.2", gets none.
        If System.IO.Path.GetExtension(path).Length = 0 Then
            Return Tools.AddDirSep(path)
        Else
            Return path
        End If
    End Function

    Public Shared Function ResolvePath(pstrPath As String) As String
        ' Resolves relative to the application's base directory from GetExePath.
        Return ResolvePath(pstrPath, Tools.GetExePath())
    End Function

#End Region

#Region "Methods: Text"

    ''' <summary>
    ''' This function converts a plain Text with simple formatting tags
    ''' into usable HTML Code.
    ''' </summary>
    Public Shared Function Text2HTML(ByVal strText As String) As String
        Dim strRet As String = ""
        Dim aabsatz() As String
        Dim l As Integer
        Dim list As Boolean
        Dim intUbound As Integer

        ' Text that already contains "<li>" is taken as HTML and returned with only the CRLF after
        ' each "</li>" removed. InStr with CompareMethod.Binary is case-sensitive, so "<LI>" does
        ' not count.
        If InStr(strText, "<li>", CompareMethod.Binary) > 0 Then
            strText = strText.Replace("</li>" & vbCrLf, "</li>")
            Return strText
        End If

        ' Paragraphs are separated by an empty line, i.e. two CRLFs. A paragraph whose first
        ' non-blank character is "-" becomes a list item, and consecutive items share one "<ul>".
        ' "Intro" CRLF CRLF "-one" CRLF CRLF "-two" gives
        ' "<p>Intro</p><ul><li>one</li><li>two</li></ul>".
        aabsatz = Split(strText, vbCrLf & vbCrLf, , vbBinaryCompare)

        intUbound = UBound(aabsatz, 1)
        For l = 0 To intUbound
            If Left(LTrim(aabsatz(l)), 1) = "-" Then
                If Not list Then
                    list = True
                    strRet = strRet & "<ul>"
                End If
                strRet = strRet & "<li>" & Mid(LTrim(aabsatz(l)), 2) & "</li>"
            Else
                If list Then
                    list = False
                    strRet = strRet & "</ul>"
                End If
                strRet = strRet & "<p>" & aabsatz(l) & "</p>"
            End If
        Next l
        ' Single CRLFs left inside a paragraph or list item become "<br/>".
        strRet = Replace(strRet, vbCrLf, "<br/>")
        ' A list that runs to the end of the text is closed here.
        If list Then
            list = False
            strRet = strRet & "</ul>"
        End If

        Return strRet
    End Function

#End Region

#Region "CopyFile"

    ''' <summary>
    ''' Kopiert eine Datei in %TEMP%
    ''' </summary>
    ''' <param name="pstrPathAndFileName">Dateiname inkl Verzeichnis</param>
    ''' <returns>Verzeichnis und Datei der temporär kopierten Datei</returns>
    Public Shared Function CopyFile2UserTempDirectory(ByVal pstrPathAndFileName As String) As String

        ' Copies into the user's temp directory under the same file name, so sources of equal name
        ' from different folders share one temp file. A missing source throws
        ' FileNotFoundException.
        If IO.File.Exists(pstrPathAndFileName) = False Then _
                Throw New FileNotFoundException("Datei nicht gefunden.", pstrPathAndFileName)

        Dim strRet As String = Tools.AddDirSep(Path.GetTempPath) & Path.GetFileName(pstrPathAndFileName)
        ' The copy is refreshed only when it is missing or its last write time differs from the
        ' source's. On Windows, File.Copy carries the source's last write time over, so an
        ' unchanged source is not copied again.
        If (File.Exists(strRet) = False) OrElse
            (File.GetLastWriteTime(strRet) <> File.GetLastWriteTime(pstrPathAndFileName)) Then
            File.Copy(pstrPathAndFileName, strRet, True) ' Die Datei neu kopieren
        End If
        Return strRet

    End Function

#End Region

#Region "Copy Directory"

    ''' <summary>
    ''' Kopiert ein Directory in ein zweites Directory. Reichweite ist konfigurierbar.
    ''' </summary>
    ''' <param name="pDirectoryToCopy">Quellverzeichnis</param>
    ''' <param name="pDestination">Zielverzeichnis</param>
    ''' <param name="pRecursive">Falls True: Auch Unterverzeichnisse werden kopiert</param>
    ''' <remarks>Signatur geändert, pDestination & pDirectoryToCopy sind jetzt Directory-Infos (03.11.2010)</remarks>
    Public Overloads Shared Sub CopyDirectory(ByRef pDirectoryToCopy As System.IO.DirectoryInfo,
                                              pDestination As System.IO.DirectoryInfo,
                                              Optional pRecursive As Boolean = False)
        ' Copies every file of the source into the destination, overwriting same-named files;
        ' files the destination has but the source lacks stay. With pRecursive, each subdirectory
        ' goes through the same method into a like-named subdirectory.
        Dim newpath As DirectoryInfo
        Dim curDir As DirectoryInfo
        Dim curFile As FileInfo
        Dim Destination As String

        Destination = Tools.AddDirSep(pDestination.FullName)
        ' The recursive calls pass destination directories that do not exist yet; this Create is
        ' what makes them.
        If pDestination.Exists = False Then pDestination.Create()

        For Each curFile In pDirectoryToCopy.GetFiles()
            curFile.CopyTo(Destination & curFile.Name, True)
        Next
        ' Unterverzeichnisse kopieren, falls gewünscht
        If pRecursive Then
            For Each curDir In pDirectoryToCopy.GetDirectories()
                newpath = New DirectoryInfo(Destination & curDir.Name)
                CopyDirectory(curDir, newpath, pRecursive)
            Next
        End If

    End Sub

#End Region

#Region "GetExeVersion()"

    Public Shared Function GetExeVersion() As FileVersionInfo
        ' Returns what Utility.Reflector.Version gives for Utility.Reflector.Main(); the
        ' application data paths read CompanyName and ProductName from it.
        Return Utility.Reflector.Version(Utility.Reflector.Main())
    End Function

#End Region

#Region "StartLink()"

    ''' <summary>
    ''' Opens a web address, mailto link or document with the system's default program, as
    ''' Process.Start(target) does on Windows. Mono's shell execute no longer hands these to
    ''' xdg-open, so on Unix xdg-open is started with the target.
    ''' </summary>
    Public Shared Function StartLink(target As String) As Process
        ' The target is wrapped in double quotes so a path with spaces reaches xdg-open as one
        ' argument. Process.Start can return Nothing when no new process is started, e.g. when the
        ' target is handed to a program that is already running.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
        Return Process.Start(target)
    End Function

#End Region

#Region "GetDirSize"

    ''' <summary>
    ''' Liefert die Größe eines Verzeichnisses zurück.
    ''' </summary>
    ''' <param name="d">Das Verzeichnis oder der Dateiname</param>
    ''' <param name="pRecursive">Unterverzeichnisse werden auch addiert</param>
    ''' <returns>Gesamtgröße des abgefragten Verzeichnisses (und seiner UV) in Bytes</returns>
    Public Shared Function GetDirSize(d As DirectoryInfo, Optional pRecursive As Boolean = False) As Long
        ' Sums the Length of the files directly in d, plus those of all subdirectories when
        ' pRecursive is set. Files of 100 and 200 bytes plus a subfolder holding 50 give 300, or
        ' 350 recursively. GetFiles and GetDirectories throw for missing or inaccessible
        ' directories, which ends the whole sum.
        Dim fi As FileInfo
        Dim dir As DirectoryInfo
        Dim fls() As FileInfo = d.GetFiles()
        Dim intRet As Long = 0

        ' Add file sizes.
        For Each fi In fls
            intRet += fi.Length
        Next
        If pRecursive Then
            ' Add subdirectory sizes.
            For Each dir In d.GetDirectories()
                intRet += Tools.GetDirSize(dir, pRecursive)
            Next
        End If
        Return (intRet) ' Return the size.
    End Function

#End Region

#Region "IsFileExclusivlyAccessable"

    Public Shared Function IsFileExclusivlyAccessable(dateiname As String) As Types.CommentedValue(Of Boolean)
        Try
            ' Opening for reading with FileShare.None fails while another handle holds the file.
            ' Success yields True, and the stream is closed again on leaving Using.
            Using fs As New IO.FileStream(dateiname, FileMode.Open, FileAccess.Read, FileShare.None)
                Return New Types.CommentedValue(Of Boolean)(True)
            End Using
        Catch ex As FileNotFoundException
            ' FileNotFoundException derives from IOException, so this earlier Catch is what lets
            ' it propagate instead of becoming False.
            Throw
        Catch ex As IO.IOException
            ' Any other IOException, such as a sharing violation or a missing directory, yields
            ' False with the exception message attached. UnauthorizedAccessException is not an
            ' IOException and propagates.
            Return New Types.CommentedValue(Of Boolean)(False, ex.Message)
        End Try
    End Function

#End Region

#Region "GetExePath"

    ''' <summary>
    ''' Appends a separator unless the text already ends with one, choosing "/" when the path
    ''' contains any "/" and "\" otherwise: "C:\a" gives "C:\a\", "/home/x" gives "/home/x/".
    ''' Trailing whitespace is removed first; "" stays "", and Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Function AddDirSep(ByVal pstrPathName As String) As String
        Dim strRet As String
        Dim strDirSep As String

        strRet = pstrPathName.TrimEnd()
        If strRet.Length > 0 Then
            strDirSep = strRet.Substring(strRet.Length - 1)
            If strDirSep <> "\" AndAlso strDirSep <> "/" Then
                If strRet.IndexOf("/") > -1 Then
                    strRet &= "/"
                Else
                    strRet &= "\"
                End If
            End If
        End If

        Return strRet
    End Function

    Public Shared Function GetExePath() As String
        ' Normalised to the platform's separator, so AddDirSep appends the same one.
        Return Tools.AddDirSep(AppDomain.CurrentDomain.BaseDirectory.Replace("/"c, System.IO.Path.DirectorySeparatorChar))
    End Function

#End Region

#Region "GetApplicationDataPathAllUsers"

    ''' <summary>
    ''' Returns the all-users counterpart of a per-user special folder. The two common folders are
    ''' already shared and are returned directly. An unknown folder gives "", and an empty user name
    ''' returns the folder as is.
    ''' </summary>
    Public Shared Function GetAllUsersSpecialFolder(pID As System.Environment.SpecialFolder) As String
        Dim strTemp As String

        Select Case pID
            Case Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolder.CommonProgramFiles
                Return Environment.GetFolderPath(pID)
        End Select

        strTemp = Environment.GetFolderPath(pID)
        If strTemp.Length = 0 Then Return ""

        If Environment.UserName.Length = 0 Then Return strTemp

        If Environment.OSVersion.Version.Major >= 6 Then
            Dim strHome, strRet, strTemp2 As String
            strHome = Environment.GetEnvironmentVariable("UserProfile")
            strRet = strTemp.Substring(strHome.Length)

            Select Case pID
                Case Environment.SpecialFolder.Programs, Environment.SpecialFolder.Startup, Environment.SpecialFolder.StartMenu
                    strTemp2 = Environment.GetEnvironmentVariable("AllUsersProfile")
                    ' For the start menu folders, the first two segments of the remainder are
                    ' dropped, "\A\B\C" becoming "\B\C" and then "\C", before the AllUsersProfile
                    ' path is put in front.
                    strRet = strRet.Substring(strRet.IndexOf("\", 1))
                    strRet = strRet.Substring(strRet.IndexOf("\", 1))
                Case Else
                    strTemp2 = Environment.GetEnvironmentVariable("Public")
            End Select

            Return strTemp2 & strRet
        Else
            Dim di As System.IO.DirectoryInfo
            di = New System.IO.DirectoryInfo(strTemp)
            ' On older versions, walks up the parents until a folder name contains the user name,
            ' ignoring case, and replaces that name in the path with "All Users". Reaching the
            ' root returns the original path with a separator.
            Do
                di = di.Parent
                If di Is Nothing Then
                    Return Tools.AddDirSep(strTemp)
                Else
                    If di.Name.ToUpper.IndexOf(Environment.UserName.ToUpper) > -1 Then
                        strTemp = strTemp.Replace(di.Name, "All Users")
                        Return Tools.AddDirSep(strTemp)
                    End If
                End If
            Loop
        End If
    End Function

    ''' <summary>
    ''' Builds the shared application data folder from CommonApplicationData with a trailing
    ''' separator. When pbIncludeProjectInfos is set and the company name is not blank, the
    ''' CompanyName and ProductName from GetExeVersion are added as folder levels. When
    ''' SystemIsProfilable is False, the Windows directory is returned instead.
    ''' </summary>
    Public Shared Function GetApplicationDataPathAllUsers(Optional pbIncludeProjectInfos As Boolean = True) As String
        Dim strTemp As String
        Dim strCompany As String
        Dim strProduct As String

        strCompany = Tools.GetExeVersion.CompanyName
        strProduct = Tools.GetExeVersion.ProductName

        ' (05.03.2018): "GetApplicationDataPathAllUsers" war früher "%ALLUSERSPROFILE%\application-data"
        If Tools.SystemIsProfilable Then
            strTemp = AddDirSep(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        Else
            Return Tools.GetWindowsDir()
        End If

        If pbIncludeProjectInfos Then
            If strCompany.Trim().Length > 0 Then strTemp = strTemp & strCompany & "\"
            If strCompany.Trim().Length > 0 Then strTemp = strTemp & strProduct & "\"
        End If

        Return strTemp

    End Function

    ''' <summary>
    ''' Same layout as GetApplicationDataPathAllUsers, but based on LocalApplicationData, the
    ''' per-user folder that does not roam.
    ''' </summary>
    Public Shared Function GetApplicationDataPathUser(Optional pbIncludeProjectInfos As Boolean = True) As String
        Dim strTemp As String
        Dim strCompany As String
        Dim strProduct As String

        strCompany = Tools.GetExeVersion.CompanyName
        strProduct = Tools.GetExeVersion.ProductName

        ' ggfls. Fallback erzeugen
        ' (05.03.2018): "GetApplicationDataPathUser" war früher "%USERPROFILE%\application-data"
        If Tools.SystemIsProfilable Then
            strTemp = AddDirSep(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        Else
            Return Tools.GetWindowsDir
        End If

        If pbIncludeProjectInfos Then
            If strCompany.Trim().Length > 0 Then strTemp = strTemp & strCompany & "\"
            If strCompany.Trim().Length > 0 Then strTemp = strTemp & strProduct & "\"
        End If

        Return strTemp

    End Function

#End Region

#Region "SystemIsProfilable"

    Public Shared Function SystemIsProfilable() As Boolean
        ' True when USERPROFILE is set; the application data paths use this to choose between
        ' profile folders and the Windows directory.
        Return Environment.GetEnvironmentVariable("USERPROFILE") IsNot Nothing
    End Function

#End Region

#Region "CheckStartVonCD"

    Public Shared Function CheckStartVonCD() As Boolean
        Return CheckStartVonCD(Nothing)
    End Function

    Public Shared Function CheckStartVonCD(ByVal pstrPath As String) As Boolean
        If String.IsNullOrEmpty(pstrPath) = True Then
            pstrPath = GetExePath()
        End If

        Dim oUri As Uri = Nothing
        ' UNC paths are answered before DriveInfo is built, because DriveInfo throws for a UNC
        ' share. A local path such as "D:\app\" makes Uri.TryCreate produce a file URI whose IsUnc
        ' is False, so it goes on to the drive check.
        If Uri.TryCreate(pstrPath, UriKind.Absolute, oUri) AndAlso oUri.IsUnc Then
            Return False
        End If

        Dim di As DriveInfo
        di = New DriveInfo(pstrPath)
        Return di.DriveType = IO.DriveType.CDRom
    End Function

#End Region

#Region "GetWindowsDir"

    ''' <summary>
    ''' Returns always a directory with ends with a directory separator character
    ''' </summary>
    ''' <remarks>
    ''' If the path was not found then an empty string is returned.
    ''' </remarks>
    Public Shared Function GetWindowsDir() As String
        Dim strTag As String

        strTag = Environment.GetEnvironmentVariable("WinDir")
        ' SystemRoot is the fallback when WinDir is not set.
        If strTag Is Nothing Then strTag = Environment.GetEnvironmentVariable("SystemRoot")

        If strTag Is Nothing Then
            Return ""
        Else
            Return Tools.AddDirSep(strTag)
        End If
    End Function

#End Region

#Region "IsApplicationAlreadyRunning"

    ''' <summary>Determines if a previous instance is already running.</summary>
    ''' <returns>TRUE if an instance is already running, otherwise FALSE.</returns>
    ''' <remarks>Discussed at 01.01.2013 in http://www.vbforums.com/showthread.php?p=4953746.
    ''' Instead of Process.GetProcessesByName () exists VB.Application.App.IsAlreadyRunning ()!</remarks>
    Private Function IsApplicationAlreadyRunning(applicationKey As Guid) As Boolean
        ' Creating a named mutex reports through the third argument whether this call created it.
        ' True means no other handle with that name existed, i.e. no other instance. A name
        ' without a "Global\" prefix is scoped to the current session on Windows.
        Dim wasExclusivelyAcquired As Boolean = False
        Dim mutex As New Threading.Mutex(True, applicationKey.ToString(), wasExclusivelyAcquired)

        If wasExclusivelyAcquired Then
            ' Ownership is given back right away. When the mutex already existed, initial
            ' ownership was not granted, so nothing is released in that case.
            mutex.ReleaseMutex()
        End If

        Return Not wasExclusivelyAcquired
    End Function

#End Region

#Region "GetCommandLineTable"

    ''' <summary>
    ''' Collects command-line arguments of the form key=value, skipping element 0, the program path.
    ''' Keys ignore case, and the value is everything after the first "=": "mode=test" and "a=b=c"
    ''' give mode → "test" and a → "b=c". Arguments without "=" are ignored, and a repeated key
    ''' makes Add throw ArgumentException.
    ''' </summary>
    Public Shared Function GetCommandLineDictionary() As Generic.Dictionary(Of String, String)
        Dim aCmd() As String
        Dim tmp As String
        Dim intPos, l As Integer
        Dim oDictionary As Generic.Dictionary(Of String, String)

        oDictionary = New Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        aCmd = Environment.GetCommandLineArgs()
        For l = 1 To aCmd.Length - 1
            tmp = aCmd(l)
            intPos = tmp.IndexOf("=")
            If intPos > -1 Then
                oDictionary.Add(tmp.Substring(0, intPos), tmp.Substring(intPos + 1))
            End If
        Next

        Return oDictionary

    End Function

#End Region

#Region "GetDictionaryFromAnonymousType"

    Public Shared Function GetDictionaryFromAnonymousType(pObject As Object) As Generic.Dictionary(Of String, Object)
        Dim oDDA As New Generic.Dictionary(Of String, Object)

        If pObject Is Nothing Then Throw New ArgumentNullException("pObject")
        ' Maps each public property name of the object, such as a member of an anonymous type, to
        ' its current value. An indexed property cannot be read with a Nothing index array and
        ' makes GetValue throw.
        For Each itemProperty In pObject.GetType().GetProperties()
            oDDA.Add(itemProperty.Name, itemProperty.GetValue(pObject, Nothing))
        Next

        Return oDDA
    End Function

#End Region

#Region "IsValidPath(string)"

    Public Shared Function IsValidPath(pstrPath As String) As Boolean
        ' Only characters from Path.GetInvalidPathChars are tested; a Nothing path throws
        ' NullReferenceException.
        For Each ch As Char In IO.Path.GetInvalidPathChars()
            If pstrPath.IndexOf(ch.ToString()) > -1 Then
                Return False
            End If
        Next

        Return True
    End Function

#End Region

#Region "GetTextSizeF"

    ''' <summary>
    ''' Measures text in the given font family and size in points; the 1 by 1 bitmap only supplies a
    ''' Graphics to measure with, and is disposed whether measuring succeeds or throws.
    ''' </summary>
    Public Shared Function GetTextSizeF(pstrText As String, Optional psngFontSize As Single = 8, Optional pstrFontFamily As String = "Arial") As SizeF
        Dim image As Bitmap

        image = New Bitmap(1, 1)
        Try
            Return Graphics.FromImage(image).MeasureString(pstrText, New Font(pstrFontFamily, psngFontSize))
        Catch ex As Exception
            Throw
        Finally
            image.Dispose()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns the system's message text for a Win32 error code, throwing when FormatMessage
    ''' reports a length of zero; WriteIniFile builds its exception text from it.
    ''' </summary>
    Private Shared Function GetWin32ErrorMessage(ByVal errorCode As Integer) As String
        Dim FORMAT_MESSAGE_ALLOCATE_BUFFER As Integer = &H100
        Dim FORMAT_MESSAGE_IGNORE_INSERTS As Integer = &H200
        Dim FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000
        Dim mcMax_Size As Integer = 255

        Dim sMsg As String
        sMsg = Space(mcMax_Size)

        Dim nMsgLen As Integer
        Dim dwFlags As Integer = FORMAT_MESSAGE_ALLOCATE_BUFFER Or FORMAT_MESSAGE_FROM_SYSTEM Or FORMAT_MESSAGE_IGNORE_INSERTS
        Dim lpSource As IntPtr = IntPtr.Zero
        Dim lpArguments As IntPtr = IntPtr.Zero

        nMsgLen = FormatMessage(dwFlags, _
          lpSource, _
          errorCode, _
          0, _
          sMsg, _
          mcMax_Size, _
          lpArguments)

        If nMsgLen = 0 Then
            Throw New Exception("Failed to format message for error code " & _
               errorCode.ToString() & ". ")
        End If

        Return sMsg
    End Function
    <DllImport("kernel32.dll")>
    Private Shared Function GetLastError() As Integer
    End Function

    <DllImport("kernel32.dll")>
    Private Shared Function FormatMessage(ByVal dwFlags As Integer, _
                        ByRef lpSource As IntPtr, _
                        ByVal dwMessageId As Integer, _
                        ByVal dwLanguageId As Integer, _
                        ByRef lpBuffer As String, _
                        ByVal nSize As Integer, _
                        ByRef Arguments As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Given a local drive name such as "Z:", fills remoteName with the network path of that
    ''' connection, with length carrying the buffer size; a return of zero means success.
    ''' </summary>
    <DllImport("mpr.dll", EntryPoint:="WNetGetConnection")>
    Private Shared Function WNetGetConnection(<MarshalAs(UnmanagedType.LPStr)> ByVal localName As String, _
                        ByVal remoteName As StringBuilder, _
                        ByRef length As Integer) As Integer
    End Function

    Private Const mcMax_Size As Short = 1024
    ''' <summary>
    ''' Cuts the buffer at the first null character, which ends what the API wrote: "abc", a null
    ''' and spaces give InStr 4 and Left 3 = "abc". Without a null, the whole buffer is returned,
    ''' padding included. The result is set by assigning to the function name.
    ''' </summary>
    Private Shared Function StringFromBuffer(ByRef Buffer As String) As String
        Dim MyLocation As Integer = InStr(Buffer, Chr(0))

        If MyLocation > 0 Then
            StringFromBuffer = Left(Buffer, MyLocation - 1)
        Else
            StringFromBuffer = Buffer
        End If

    End Function

#Region "GetUncPath(...)"

    ''' <summary>
    ''' Accepts only a path root, i.e. text equal to its own Directory.GetDirectoryRoot such as
    ''' "Z:\", and only on a network drive. "Z:\data" or a local drive throws ArgumentException;
    ''' Nothing or "" throws ArgumentNullException.
    ''' </summary>
    Public Shared Function GetUncPathForMappedDrive(rootPath As String) As String
        If String.IsNullOrEmpty(rootPath) Then
            Throw New ArgumentNullException("rootPath")
        End If
        If Directory.GetDirectoryRoot(rootPath) <> rootPath Then
            Throw New ArgumentException(String.Format("Path {0} is not a root path", rootPath), "rootPath")
        End If
        If Not IsMappedDrive(rootPath) Then
            Throw New ArgumentException(String.Format("Path {0} is not a mapped drive", rootPath), "rootPath")
        End If

        Dim sbRemoteName As New StringBuilder(255)
        ' The first two characters, e.g. "Z:", name the drive, and the builder's capacity of 255
        ' is passed as the buffer length.
        Dim intError As Integer = WNetGetConnection(rootPath.Substring(0, 2), sbRemoteName, sbRemoteName.Capacity)
        If intError = 0 Then
            ' AddDirSep gives the share path a trailing separator, e.g. "\\host\share\".
            Return AddDirSep(sbRemoteName.ToString())
        Else
            Throw New InvalidOperationException(String.Format("Win32 Exception. Errorcode: {0}. " & vbCrLf &
                "                                                  See {1}-documentation for further error details.", intError, "WNetGetConnection"))
        End If
    End Function

    Public Shared Function GetUncPath(path As String) As String
        ' "Z:\docs\a.txt" has root "Z:\", which is swapped for the share path, followed by
        ' "docs\a.txt". Paths on local or UNC roots fail inside GetUncPathForMappedDrive with
        ' ArgumentException.
        Dim strRoot As String = IO.Path.GetPathRoot(path)
        Return IO.Path.Combine(GetUncPathForMappedDrive(strRoot), path.Substring(strRoot.Length))
    End Function

    ''' <summary>
    ''' UNC paths count as not mapped. Otherwise the drive of the path's root is asked for its type;
    ''' a relative path, whose root is "", makes DriveInfo throw ArgumentException.
    ''' </summary>
    Public Shared Function IsMappedDrive(path As String) As Boolean
        Dim oUri As Uri = Nothing
        If Uri.TryCreate(path, UriKind.Absolute, oUri) AndAlso oUri.IsUnc Then
            Return False
        Else
            Dim di As New DriveInfo(IO.Path.GetPathRoot(path))
            Return di.DriveType = IO.DriveType.Network
        End If
    End Function

#End Region

End Class
