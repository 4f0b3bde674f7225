' Reads delimited text into a DataTable whose column types come from a supplied schema, from the
' file itself, or are all strings. Import opens or takes a StreamReader and keeps it in
' msrCSVFile. GetSchema and GetLineCount pre-read that same reader and rewind it to position 0
' before the main pass, so in the modes that call them the stream must support seeking. The main
' pass splits each line with Split, honouring double-quoted fields, converts each value with
' TrimValue and TryParse, and adds the row. Bad values, overlong strings and rows with the wrong
' field count become ReaderImportError entries instead of exceptions, and ImportErrors holds only
' those of the latest Import.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text

Namespace Import.CSV
Public Class Reader

    Private mbColumnNamesInFirstLine As Boolean = True
    Private mbTrimStart As Boolean
    Private mbTrimEnd As Boolean
    Private mbReportProgress As Boolean
    ''' <summary>
    ''' On by default: values that are empty after trimming become DBNull instead of being parsed.
    ''' </summary>
    Private mbEmptyValues2DBNull As Boolean = True
    ''' <summary>
    ''' When a string exceeds its column's MaxLength, True truncates it and logs an entry; False
    ''' logs an entry and leaves the cell unassigned.
    ''' </summary>
    Private mbCutToLongStrings As Boolean
    ''' <summary>
    ''' Turns off quote handling in Split and quote stripping in TryParse and GetSchema, so
    ''' separators inside quotes then split fields.
    ''' </summary>
    Private mbIgnoreDoubleQuotes As Boolean

    Private mstrSeperator As Char = ";"(0)
    ''' <summary>
    ''' When set, the path overload of Import ignores Encoding and lets StreamReader choose from a
    ''' byte order mark, falling back to UTF-8.
    ''' </summary>
    Private mbDetectEncodingFromByteOrderMarks As Boolean
    Private mEncoding As Encoding = System.Text.Encoding.UTF8

    Private mNumberFormat As NumberFormatInfo
    Private mDateTimeFormat As DateTimeFormatInfo

    ''' <summary>
    ''' Fixed at construction; decides in Import whether mSchema is built by GetSchema or must be
    ''' supplied through Schema beforehand.
    ''' </summary>
    Private menSchema As ReaderSchema
    Private mSchema As DataTable

    Private mImportErrors As New List(Of ReaderImportError)
    Private msrCSVFile As System.IO.StreamReader

    Public Event ProgressChanged(sender As Object, e As ProgressChangedEventArgs)

    ''' <summary>
    ''' Clones the current culture's formats, so adjusting NumberFormat or DateTimeFormat on this
    ''' reader changes parsing here without touching the culture itself.
    ''' </summary>
    Public Sub New(penSchema As ReaderSchema)

        menSchema = penSchema
        Dim ciCurrent As CultureInfo
        ciCurrent = CultureInfo.CurrentCulture
        mNumberFormat = CType(ciCurrent.NumberFormat.Clone, NumberFormatInfo)
        mDateTimeFormat = CType(ciCurrent.DateTimeFormat.Clone, DateTimeFormatInfo)
        ciCurrent = Nothing

    End Sub

    Public Property ColumnNamesInFirstLine() As Boolean
        Get
            Return mbColumnNamesInFirstLine
        End Get

        Set(ByVal Value As Boolean)
            mbColumnNamesInFirstLine = Value
        End Set
    End Property

    Public Property TrimStart() As Boolean
        Get
            Return mbTrimStart
        End Get

        Set(ByVal Value As Boolean)
            mbTrimStart = Value
        End Set
    End Property

    Public Property TrimEnd() As Boolean
        Get
            Return mbTrimEnd
        End Get

        Set(ByVal Value As Boolean)
            mbTrimEnd = Value
        End Set
    End Property

    Public Property ReportProgress() As Boolean
        Get
            Return mbReportProgress
        End Get

        Set(ByVal Value As Boolean)
            mbReportProgress = Value
        End Set
    End Property

    Public Property EmptyValues2DBNull() As Boolean
        Get
            Return mbEmptyValues2DBNull
        End Get

        Set(ByVal Value As Boolean)
            mbEmptyValues2DBNull = Value
        End Set
    End Property

    Public Property CutToLongStrings() As Boolean
        Get
            Return mbCutToLongStrings
        End Get

        Set(ByVal Value As Boolean)
            mbCutToLongStrings = Value
        End Set
    End Property

    Public Property Seperator() As Char
        Get
            Return mstrSeperator
        End Get

        Set(ByVal Value As Char)
            mstrSeperator = Value
        End Set
    End Property

    Public Property Encoding() As Encoding
        Get
            Return mEncoding
        End Get

        Set(ByVal Value As Encoding)
            mEncoding = Value
        End Set
    End Property

    Public Property DetectEncodingFromByteOrderMarks() As Boolean
        Get
            Return mbDetectEncodingFromByteOrderMarks
        End Get

        Set(ByVal Value As Boolean)
            mbDetectEncodingFromByteOrderMarks = Value
        End Set
    End Property

    Public ReadOnly Property NumberFormat() As NumberFormatInfo
        Get
            Return mNumberFormat

        End Get
    End Property

    Public ReadOnly Property DateTimeFormat() As DateTimeFormatInfo
        Get
            Return mDateTimeFormat

        End Get
    End Property

    ''' <summary>
    ''' Required input for SpecifiedSchema; in the other modes Import overwrites it with the
    ''' detected schema, which can be read back afterwards.
    ''' </summary>
    Public Property Schema() As DataTable
        Get
            Return mSchema
        End Get

        Set(ByVal Value As DataTable)
            mSchema = Value
        End Set
    End Property

    '-------------------------------------------------------
    ' Errors
    '-------------------------------------------------------

    Public ReadOnly Property HasImportErrors() As Boolean
        Get
            Return (mImportErrors.Count > 0)
        End Get
    End Property

    ''' <summary>
    ''' Read-only view over the list that Import clears at its start.
    ''' </summary>
    Public ReadOnly Property ImportErrors() As ObjectModel.ReadOnlyCollection(Of ReaderImportError)
        Get
            Return mImportErrors.AsReadOnly
        End Get
    End Property

    Public Property IgnoreDoubleQuotes() As Boolean
        Get
            Return mbIgnoreDoubleQuotes
        End Get

        Set(ByVal Value As Boolean)
            mbIgnoreDoubleQuotes = Value
        End Set
    End Property

    ''' <summary>
    ''' Errors from this overload carry no file name.
    ''' </summary>
    Public Function Import(pStreamReader As System.IO.StreamReader) As DataTable

        Return Import(pStreamReader, Nothing)

    End Function

    ''' <summary>
    ''' Throws FileNotFoundException before opening anything; the reader is closed in Finally on
    ''' both success and failure.
    ''' </summary>
    Public Function Import(pstrFileAndPathName As String) As DataTable

        Dim srCSVFile As System.IO.StreamReader = Nothing
        Dim strFileName As String

        If System.IO.File.Exists(pstrFileAndPathName) = False Then
            Throw New System.IO.FileNotFoundException("Datei nicht gefunden", pstrFileAndPathName)
        End If

        Try

            strFileName = System.IO.Path.GetFileName(pstrFileAndPathName)

            If mbDetectEncodingFromByteOrderMarks = True Then
                srCSVFile = New System.IO.StreamReader(pstrFileAndPathName, True)
            Else
                srCSVFile = New System.IO.StreamReader(pstrFileAndPathName, mEncoding)
            End If

            Return Import(srCSVFile, strFileName)

        Catch ex As Exception
            Throw

        Finally
            If srCSVFile Is Nothing = False Then
                srCSVFile.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs the schema step, then one pass over every line. A row is added whenever its field count
    ''' matches the schema, even if some of its values failed; failed cells are left as NewRow
    ''' created them. Any exception is rethrown wrapped with the current line and the zero-based
    ''' column index last used.
    ''' </summary>
    Private Function Import(pStreamReader As System.IO.StreamReader, pstrFileName As String) As DataTable

        Dim bFirstLine As Boolean = True
        Dim intCurrentColumn As Integer
        Dim intCurrentLine As Integer
        Dim objValue As Object

        mImportErrors.Clear()
        msrCSVFile = pStreamReader

        Select Case menSchema

            Case ReaderSchema.AutoDetect, ReaderSchema.AllString, ReaderSchema.NameTypeBezeichner
                ' GetSchema reads ahead through msrCSVFile and leaves it at position 0 for the
                ' pass below.
                mSchema = GetSchema()

            Case ReaderSchema.SpecifiedSchema

                If mSchema Is Nothing = True Then
                    Throw New Exception("Schema: [SpecifiedSchema]" & ControlChars.CrLf &
                                        "In diesem Fall muss das Schema übergeben werden")
                End If

            Case Else

                Throw New Exception("Unbekanntes Schema [" & menSchema.ToString & "]")

        End Select

        Dim intProgress As Integer
        Dim intLineCount As Integer
        Dim e As ProgressChangedEventArgs = Nothing

        If mbReportProgress = True Then
            ' GetLineCount reads the whole stream an extra time and rewinds, so progress reporting
            ' costs a second pass.
            intLineCount = GetLineCount()
        End If

        Dim strLine As String
        Dim strValues As String()
        Dim strValue As String
        Dim datResult As DataTable
        Dim datRow As DataRow

        ' Clone copies columns and types but no rows, so the Schema table itself never receives
        ' data; BeginLoadData suspends notifications, index upkeep and constraints until
        ' EndLoadData.
        datResult = mSchema.Clone
        datResult.BeginLoadData()

        Try

            While msrCSVFile.EndOfStream = False

                strLine = msrCSVFile.ReadLine()

                intCurrentLine += 1

                If (bFirstLine = True AndAlso mbColumnNamesInFirstLine) OrElse (menSchema = ReaderSchema.NameTypeBezeichner AndAlso intCurrentLine <= 3) Then

                    'Spaltennamen lesen
                    bFirstLine = False

                Else

                    strValues = Split(strLine)

                    ' A line whose field count differs from the schema is logged below and skipped
                    ' whole; a trailing separator, for example, adds an extra empty field.
                    If strValues.Length = datResult.Columns.Count Then

                        datRow = datResult.NewRow()

                        For intCurrentColumn = 0 To strValues.Length - 1

                            strValue = TrimValue(strValues(intCurrentColumn))

                            ' The check runs after trimming, so a value of only blanks counts as
                            ' empty only when trimming is on.
                            If mbEmptyValues2DBNull = True AndAlso strValue.Length = 0 Then

                                datRow(intCurrentColumn) = System.DBNull.Value

                            Else

                                objValue = Nothing

                                ' For string columns TryParse strips surrounding quotes, so the
                                ' length check below measures the unquoted text.
                                If TryParse(strValue, datResult.Columns(intCurrentColumn).DataType, objValue) Then

                                    ' MaxLength is -1 when unset, so only columns with an explicit
                                    ' limit are checked.
                                    If datResult.Columns(intCurrentColumn).DataType.Equals(GetType(String)) AndAlso
                                       datResult.Columns(intCurrentColumn).MaxLength > 0 AndAlso
                                       CStr(objValue).Length > datResult.Columns(intCurrentColumn).MaxLength Then

                                        If mbCutToLongStrings Then

                                            mImportErrors.Add(New ReaderImportError(pstrFileName, intCurrentLine, datResult.Columns(intCurrentColumn).ColumnName, _
                                                                                      "Der Wert [" & strValue & "] " & _
                                                                                      "mit der Länge [" & CStr(objValue).Length.ToString & "] " & _
                                                                                      "wurde auf die maximal zulässige Länge von " & _
                                                                                      "[" & datResult.Columns(intCurrentColumn).MaxLength.ToString & "] " & _
                                                                                      "abgeschnitten."))

                                            ' Example: with MaxLength 5, "abcdefgh" is stored as
                                            ' "abcde", and an error entry still records the cut.
                                            datRow(intCurrentColumn) = CStr(objValue).Substring(0, datResult.Columns(intCurrentColumn).MaxLength)

                                        Else

                                            ' Without CutToLongStrings the cell is not assigned
                                            ' and keeps the value NewRow gave it.
                                            mImportErrors.Add(New ReaderImportError(pstrFileName, intCurrentLine, datResult.Columns(intCurrentColumn).ColumnName, "Der Wert [" & strValue & "] " & _
                                                                                      "mit der Länge [" & CStr(objValue).Length.ToString & "] " & _
                                                                                      "kann nicht in die Spalte [" & datResult.Columns(intCurrentColumn).ColumnName & "] " & _
                                                                                      "mit der Länge [" & datResult.Columns(intCurrentColumn).MaxLength.ToString & "] " & _
                                                                                      "gespeichert werden."))

                                        End If

                                    Else
                                        ' A quoted empty field ("") is non-empty before parsing
                                        ' but empty after unquoting, so it becomes DBNull here
                                        ' like a bare empty field.
                                        If datResult.Columns(intCurrentColumn).DataType.Equals(GetType(String)) AndAlso
                                            mbEmptyValues2DBNull = True AndAlso
                                            CStr(objValue).Length = 0 Then

                                            datRow(intCurrentColumn) = System.DBNull.Value

                                        Else

                                            datRow(intCurrentColumn) = objValue

                                        End If
                                    End If

                                Else

                                    ' A parse failure logs the raw text and the column type and
                                    ' leaves the cell unassigned.
                                    mImportErrors.Add(New ReaderImportError(pstrFileName, intCurrentLine, datResult.Columns(intCurrentColumn).ColumnName, "Der Wert [" & strValue & "] " & _
                                                                              "kann nicht in [" & datResult.Columns(intCurrentColumn).DataType.ToString & "] " & _
                                                                              "konvertiert werden."))

                                End If

                            End If

                        Next

                        datResult.Rows.Add(datRow)

                    Else

                        mImportErrors.Add(New ReaderImportError(pstrFileName, intCurrentLine, Nothing, "Die Anzahl der Spalten [" & strValues.Length.ToString & "] stimmt nicht mit der Anzahl des Schemas " & _
                                                                  "[" & datResult.Columns.Count.ToString & "] überein."))

                    End If

                End If

                bFirstLine = False

                If mbReportProgress = True Then
                    intProgress = (intCurrentLine * 100) \ intLineCount

                    If intProgress > 0 Then
                        If e Is Nothing OrElse e.ProgressPercentage <> intProgress Then
                            e = New ProgressChangedEventArgs(intProgress, Nothing)
                            RaiseEvent ProgressChanged(Me, e)
                        End If
                    End If

                End If

            End While

            ' EndLoadData sits inside the Try, so a failure it raises is also wrapped with line
            ' and column below.
            datResult.EndLoadData()
            Return datResult

        Catch ex As Exception

            Throw New Exception("Line [" & intCurrentLine.ToString & "] " & _
                                "Column [" & intCurrentColumn.ToString & "]", ex)

        End Try

    End Function

    ''' <summary>
    ''' Splits one line on the separator, ignoring separators inside double quotes. Quote characters
    ''' stay in the field text for TryParse and GetSchema to remove, and a doubled quote toggles
    ''' twice, leaving the state unchanged. With ';', a;"b;c";d gives a, "b;c" and d. The last field
    ''' is always added, so n separators give n+1 fields and an empty line gives one empty field.
    ''' </summary>
    Private Function Split(pstrLine As String) As String()

        Dim lstrValues As New List(Of String)
        Dim objCurrentChar As Char
        Dim bCutOff As Boolean
        Dim objQuoteDelimiter As Char
        Dim strTemp As String
        Dim sbTemp As New StringBuilder

        objQuoteDelimiter = """"(0)

        For Each objCurrentChar In pstrLine

            Select Case True

                ' A separator inside quotes fails this case, falls through to Case Else, and is
                ' kept as text.
                Case objCurrentChar = mstrSeperator AndAlso bCutOff = False

                    strTemp = sbTemp.ToString
                    lstrValues.Add(strTemp)
                    sbTemp.Length = 0

                Case objCurrentChar = objQuoteDelimiter
                    'Anführungszeichen

                    If mbIgnoreDoubleQuotes = False Then
                        If bCutOff = True Then
                            bCutOff = False
                        Else
                            bCutOff = True
                        End If
                    End If

                    sbTemp.Append(objCurrentChar)

                Case Else

                    sbTemp.Append(objCurrentChar)

            End Select

        Next


        lstrValues.Add(sbTemp.ToString())

        Dim strValues(lstrValues.Count - 1) As String

        lstrValues.CopyTo(strValues)

        Return strValues

    End Function

    ''' <summary>
    ''' Builds the columns from the first line. For DetectSchema it then scans the following lines
    ''' to choose a type for each column. The stream is rewound on every return path. An empty file
    ''' gives a table with no columns. Without a header, the first line supplies the column count
    ''' and, being data, is typed like the lines after it.
    ''' </summary>
    Private Function GetSchema() As DataTable

        Dim strLine As String
        Dim bLookForSchema As Boolean = True
        ' Set for each scanned line that still has a non-String column to refine; a line that
        ' leaves it False ends the scan.
        Dim bLookForNotNullableColumns As Boolean
        Dim intColumn As Integer
        Dim strValue As String
        Dim strValues As String()
        Dim datResult As DataTable
        Dim tyValue As Type

        datResult = New DataTable

        While msrCSVFile.EndOfStream = False

            strLine = msrCSVFile.ReadLine()

            strValues = Split(strLine)

            If bLookForSchema = True Then

                If mbColumnNamesInFirstLine Then

                    'Spaltennamen lesen
                    For Each strValue In strValues
                        strValue = TrimValue(strValue)

                        ' Header names lose one pair of surrounding quotes, so "Name" becomes
                        ' Name.
                        If mbIgnoreDoubleQuotes = False AndAlso _
                           strValue.StartsWith(""""c) AndAlso _
                           strValue.EndsWith(""""c) Then

                            strValue = strValue.Substring(1, strValue.Length - 2)

                        End If

                        If menSchema = ReaderSchema.AllString Then
                            datResult.Columns.Add(strValue, GetType(String))
                        Else
                            ' Int16 marks a column whose type is still unknown. GetDataType never
                            ' returns Int16, so the first non-empty value replaces it, and columns
                            ' still Int16 at the end become String.
                            datResult.Columns.Add(strValue, GetType(Int16))
                        End If
                    Next

                Else

                    For intColumn = 1 To strValues.Length

                        If menSchema = ReaderSchema.AllString Then
                            datResult.Columns.Add("Column" & intColumn.ToString, GetType(String))
                        Else
                            ' The first line is data here, so its values type the columns as the
                            ' scan below does; an empty value keeps the Int16 placeholder.
                            strValue = TrimValue(strValues(intColumn - 1))
                            datResult.Columns.Add("Column" & intColumn.ToString, If(strValue.Length > 0, GetDataType(strValue), GetType(Int16)))
                        End If

                    Next

                End If

                bLookForSchema = False

                If menSchema = ReaderSchema.NameTypeBezeichner Then
                    ' The second line names the column types (e.g. String, Double); the third holds
                    ' descriptions only and is skipped with the header lines in Import.
                    strValues = Split(msrCSVFile.ReadLine())
                    For intColumn = 0 To datResult.Columns.Count - 1
                        strValue = TrimValue(strValues(intColumn))
                        ' Names are looked up case-insensitively, first as written and then with a
                        ' "System." prefix. For example, "int32" resolves to System.Int32 through
                        ' the second lookup, which throws if neither form matches.
                        datResult.Columns(intColumn).DataType = If(Type.GetType(strValue, False, True), Type.GetType("System." & strValue, True, True))
                    Next
                    msrCSVFile.BaseStream.Position = 0
                    msrCSVFile.DiscardBufferedData()

                    Return datResult
                End If

                ' AllString needs no scan, since every column is already String.
                If menSchema = ReaderSchema.AllString Then
                    msrCSVFile.BaseStream.Position = 0
                    msrCSVFile.DiscardBufferedData()

                    Return datResult
                End If

            Else

                bLookForNotNullableColumns = False

                If strValues.Length = datResult.Columns.Count Then

                    For intColumn = 0 To strValues.Length - 1

                        ' String is final here, so such columns are not examined again; this also
                        ' means CombineDataTypes never receives String as the current type.
                        If datResult.Columns.Item(intColumn).DataType.Equals(GetType(String)) = False Then

                            strValue = TrimValue(strValues(intColumn))

                            ' Empty values say nothing about the type and leave the column
                            ' unchanged.
                            If strValue.Length > 0 Then
                                tyValue = GetDataType(strValue)
                                datResult.Columns.Item(intColumn).DataType = CombineDataTypes(datResult.Columns.Item(intColumn).DataType, tyValue)
                            End If

                            bLookForNotNullableColumns = True

                        End If

                    Next

                End If

                ' The scan ends at the first line with a wrong field count or with every column
                ' already String; otherwise it reads to the end of the file.
                If bLookForNotNullableColumns = False Then
                    Exit While
                End If

            End If

        End While

        Dim datColumn As DataColumn

        For Each datColumn In datResult.Columns

            If datColumn.DataType.Equals(GetType(Int16)) Then
                datColumn.DataType = GetType(String)
            End If

        Next

        msrCSVFile.BaseStream.Position = 0
        msrCSVFile.DiscardBufferedData()

        Return datResult

    End Function

    ''' <summary>
    ''' Counts every line, headers included, which matches the line counter in Import, so progress
    ''' ends at 100.
    ''' </summary>
    Private Function GetLineCount() As Integer

        Dim intLineCount As Integer

        While msrCSVFile.EndOfStream = False
            msrCSVFile.ReadLine()
            intLineCount += 1
        End While

        msrCSVFile.BaseStream.Position = 0
        msrCSVFile.DiscardBufferedData()

        Return intLineCount

    End Function

    ''' <summary>
    ''' Converts trimmed text to pType and reports failure through the return value; only an
    ''' unsupported type throws, and Import wraps that with line and column. Every supported value
    ''' type accepts empty text and yields its default (False, 0, Guid.Empty, DateTime.MinValue);
    ''' Import passes empty text only when EmptyValues2DBNull is off.
    ''' </summary>
    Private Function TryParse(pstrValue As String,
                              pType As Type,
                              ByRef pObject As Object) As Boolean

        Select Case True

            Case pType.Equals(GetType(Boolean))
                Dim bValue As Boolean

                ' The second attempt, with quotes trimmed, accepts a quoted "True" or "false".
                If pstrValue.Length = 0 OrElse
                   Boolean.TryParse(pstrValue, bValue) = True OrElse
                   Boolean.TryParse(pstrValue.Trim({""""c}), bValue) Then

                    pObject = bValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(String))
                If mbIgnoreDoubleQuotes Then

                    pObject = pstrValue
                    Return True

                Else

                    ' Quoted text loses its outer quotes and doubled inner quotes collapse: "say
                    ' ""hi""" becomes say "hi". A lone quote character is both start and end, so
                    ' it is kept as it is.
                    If pstrValue.StartsWith(""""c) AndAlso
                       pstrValue.EndsWith(""""c) Then

                        If pstrValue.Length = 1 Then
                            pObject = pstrValue
                        Else
                            pObject = (pstrValue.Substring(1, pstrValue.Length - 2)).Replace("""""", """")
                        End If

                    Else
                        pObject = pstrValue
                    End If

                End If


                Return True

            Case pType.Equals(GetType(Guid))
                ' Tools.IsValidGUID decides whether the text goes to the Guid constructor;
                ' otherwise only empty text succeeds.
                If Tools.IsValidGUID(pstrValue) Then

                    pObject = New Guid(pstrValue)
                    Return True

                ElseIf pstrValue.Length = 0 Then

                    pObject = Guid.Empty
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Date))
                Dim datValue As DateTime

                If pstrValue.Length = 0 Then

                    pObject = DateTime.MinValue
                    Return True

                Else

                    ' Dates must match the short date pattern of DateTimeFormat exactly; any other
                    ' layout fails and is logged by Import.
                    If DateTime.TryParseExact(pstrValue,
                                              mDateTimeFormat.ShortDatePattern,
                                              mDateTimeFormat,
                                              DateTimeStyles.None,
                                              datValue) Then

                        pObject = datValue
                        Return True

                    Else
                        Return False
                    End If

                End If


            Case pType.Equals(GetType(Byte))
                Dim intValue As Byte

                ' NumberStyles.Number allows signs, thousands separators and a decimal point, each
                ' taken from NumberFormat; the same holds for the numeric cases below.
                If pstrValue.Length = 0 OrElse
                   Byte.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, intValue) = True Then

                    pObject = intValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Short))
                Dim intValue As Short

                If pstrValue.Length = 0 OrElse
                   Short.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, intValue) = True Then

                    pObject = intValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Integer))
                Dim intValue As Integer

                If pstrValue.Length = 0 OrElse
                   Integer.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, intValue) = True Then

                    pObject = intValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Long))
                Dim intValue As Long

                If pstrValue.Length = 0 OrElse
                   Long.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, intValue) = True Then

                    pObject = intValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Single))
                Dim dblValue As Single

                If pstrValue.Length = 0 OrElse
                   Single.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, dblValue) = True Then

                    pObject = dblValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Double))
                Dim dblValue As Double

                If pstrValue.Length = 0 OrElse
                   Double.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, dblValue) = True Then

                    pObject = dblValue
                    Return True

                Else
                    Return False
                End If


            Case pType.Equals(GetType(Decimal))
                Dim decValue As Decimal

                If pstrValue.Length = 0 OrElse
                   Decimal.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, decValue) = True Then

                    pObject = decValue
                    Return True

                Else
                    Return False
                End If

            Case Else
                Throw New Exception("Unbekannter Datentyp [" & pType.ToString & "]")

        End Select

    End Function

    ''' <summary>
    ''' Tries parsers in a fixed order: short date, Integer, Long, Double, Boolean (plain, then with
    ''' quotes trimmed), GUID, else String. The order matters: "42" is Integer rather than Long or
    ''' Double, and "3000000000" is Long because it overflows Integer. Byte, Short, Single and
    ''' Decimal are never returned.
    ''' </summary>
    Private Function GetDataType(pstrValue As String) As Type

        Select Case True

            Case DateTime.TryParseExact(pstrValue, mDateTimeFormat.ShortDatePattern, mDateTimeFormat, DateTimeStyles.None, Nothing)

                Return GetType(DateTime)

            Case Integer.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, Nothing)

                Return GetType(Integer)

            Case Long.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, Nothing)

                Return GetType(Long)

            Case Double.TryParse(pstrValue, NumberStyles.Number, mNumberFormat, Nothing)

                Return GetType(Double)

                '-----------------------------------------------------

            Case Boolean.TryParse(pstrValue, Nothing)

                Return GetType(Boolean)

            Case Boolean.TryParse(pstrValue.Trim({""""c}), Nothing)

                Return GetType(Boolean)

            Case Tools.IsValidGUID(pstrValue)

                Return GetType(Guid)

            Case Else
                Return GetType(String)

        End Select

    End Function

    ''' <summary>
    ''' Merges a column's type with the type of one more value. Integer, Long and Double merge to
    ''' the wider of the two, the Int16 placeholder takes the new type, and any other mismatch gives
    ''' String. Example: values detected as Integer, then Double, then Boolean make the column
    ''' Integer, then Double, then String.
    ''' </summary>
    Private Function CombineDataTypes(pCurrentType As Type,
                                      pValueType As Type) As Type

        Select Case True

            Case pCurrentType.Equals(pValueType)

                Return pCurrentType

            Case pValueType.Equals(GetType(String)) OrElse
                 pCurrentType.Equals(GetType(String))

                Return pValueType

            Case pCurrentType.Equals(GetType(Int16))

                Return pValueType

            Case pCurrentType.Equals(GetType(Integer))

                Select Case True

                    Case pValueType.Equals(GetType(Long)),
                         pValueType.Equals(GetType(Double))

                        Return pValueType

                    Case Else
                        Return GetType(String)

                End Select

            Case pCurrentType.Equals(GetType(Long))

                Select Case True

                    Case pValueType.Equals(GetType(Double))

                        Return pValueType

                    Case pValueType.Equals(GetType(Integer))

                        Return pCurrentType

                    Case Else
                        Return GetType(String)

                End Select

            Case pCurrentType.Equals(GetType(Double))

                Select Case True

                    Case pValueType.Equals(GetType(Integer)),
                         pValueType.Equals(GetType(Long))

                        Return pCurrentType

                    Case Else
                        Return GetType(String)

                End Select

            Case pCurrentType.Equals(GetType(Date))
                Return GetType(String)

            Case Else
                Return GetType(String)

        End Select

    End Function

    ''' <summary>
    ''' Trims whitespace at the start, the end, both or neither, according to TrimStart and TrimEnd;
    ''' header names and data values both pass through here.
    ''' </summary>
    Private Function TrimValue(pstrValue As String) As String

        Select Case True

            Case mbTrimStart And mbTrimEnd
                Return pstrValue.Trim()

            Case mbTrimStart
                Return pstrValue.TrimStart()

            Case mbTrimEnd
                Return pstrValue.TrimEnd()

            Case Else
                Return pstrValue

        End Select

    End Function

End Class
End Namespace
