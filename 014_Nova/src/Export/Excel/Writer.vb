' Exports the rows of a DataView either as a CSV file (semicolon-separated by default) or as a
' worksheet in an XLS/XLSX workbook written through OLE DB. Every public Export overload forwards
' to the five-argument one, which deals with an existing file, normalises the sheet name and
' dispatches to ExportCSV or ExportXLS. Both paths walk the view's table columns in column order
' and consult the shared ColumnTranslations dictionary, keyed by caption, to rename a column and
' convert its values. CSV formatting uses culture copies taken in the constructor, while the XLS
' path builds a CREATE TABLE statement from ExcelDataTypeMapping and then inserts all rows through
' a data adapter.
#Region " Using "
Imports System.Data
Imports System.Data.OleDb
Imports PELNOVAN.Tools
Imports System.Data.Common
Imports System.Text
Imports Nova.Utility
Imports Microsoft.Win32
Imports System.Globalization
#End Region

Namespace Export.Excel
	Public Class Writer

#Region " Private vars "

        ''' <summary>
        ''' Placed between fields in both the header line and the data lines built by ToCSV.
        ''' </summary>
        Private mstrCSVSeperator As String = ";"
        Private mNumberFormat As NumberFormatInfo
        Private mDateTimeFormat As DateTimeFormatInfo
        ''' <summary>
        ''' Maps a column's .NET type to the column type written into CREATE TABLE; a column whose
        ''' type is not a key here stops the XLS export with an exception.
        ''' </summary>
        Private mExcelDataTypeMapping As Dictionary(Of Type, String)
        ''' <summary>
        ''' Keyed by DataColumn.Caption, not ColumnName; a hit renames the output column and routes
        ''' every cell of that column through Translate.
        ''' </summary>
        Private mColumnTranslations As New Dictionary(Of String, ColumnTranslation)
        Private mbReplaceInvalidCsvValues As Boolean = True
        ''' <summary>
        ''' Find/replace pairs applied to string and Guid values in CSV output while
        ''' ReplaceInvalidCsvValues is True.
        ''' </summary>
        Private mCsvReplacementValues As Dictionary(Of String, String)

#End Region

#Region " Public data members "

        ''' <summary>
        ''' Returns the dictionary GetCreateSQL reads, so entries added by a caller extend the set
        ''' of column types the XLS export accepts.
        ''' </summary>
        Public ReadOnly Property ExcelDataTypeMapping() As Dictionary(Of Type, String)
            Get
                Return mExcelDataTypeMapping
            End Get
        End Property

        Public ReadOnly Property ColumnTranslations() As Dictionary(Of String, ColumnTranslation)
            Get
                Return mColumnTranslations
            End Get
        End Property

#End Region

#Region " XLS "

        ''' <summary>
        ''' Returns true if the OleDbProvider Microsoft.ACE.OleDb.12.0 for XLSX-files is installed
        ''' </summary>
        Public Shared Function XlsxOleDbProviderExists() As Boolean
            Const ProviderKey As String = "Microsoft.ACE.OLEDB.12.0"

            ' A missing key under HKEY_CLASSES_ROOT means the provider is not registered.
            Dim classesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(ProviderKey, False)
            If (classesKey Is Nothing) Then Return False
            ' The key's default value must equal the provider name itself; any other value,
            ' including a non-string one, gives False.
            Return TryCast(classesKey.GetValue(String.Empty), String) = ProviderKey
        End Function

        ''' <summary>
        ''' Collects captions that begin or end with a space; an empty array means every caption
        ''' passed. ExportXLS refuses to run when any are found.
        ''' </summary>
        Public Shared Function GetInvalidColumnNames(dataTable As DataTable) As String()

            Dim invalidColumnNames As New List(Of String)

            For Each col As DataColumn In dataTable.Columns

                If col.Caption.StartsWith(" ") OrElse col.Caption.EndsWith(" ") Then
                    invalidColumnNames.Add(col.Caption)
                End If

            Next
            Return invalidColumnNames.ToArray()

        End Function

#End Region

        Public Property CSVSeperator() As String
            Get
                Return mstrCSVSeperator
            End Get
            Set(ByVal Value As String)
                mstrCSVSeperator = Value
            End Set
        End Property

        ''' <summary>
        ''' Writable copy of the current culture's number format; changing it, e.g.
        ''' NumberDecimalSeparator, affects only this writer's CSV output.
        ''' </summary>
        Public ReadOnly Property NumberFormat() As System.Globalization.NumberFormatInfo
            Get
                Return mNumberFormat
            End Get
        End Property

        ''' <summary>
        ''' Writable copy of the current culture's date format; CSV output uses only its
        ''' ShortDatePattern.
        ''' </summary>
        Public ReadOnly Property DateTimeFormat() As System.Globalization.DateTimeFormatInfo
            Get
                Return mDateTimeFormat
            End Get
        End Property

        Public Sub New()
            mExcelDataTypeMapping = GetDefaultExcelDataTypeMapping()
            mCsvReplacementValues = GetCsvReplacementValues()

            Dim lculure As CultureInfo = CultureInfo.CurrentCulture
            ' Cloning gives writable copies, so callers can adjust them through NumberFormat and
            ' DateTimeFormat without changing the thread's culture.
            mNumberFormat = CType(lculure.NumberFormat.Clone(), NumberFormatInfo)
            mDateTimeFormat = CType(lculure.DateTimeFormat.Clone(), DateTimeFormatInfo)

        End Sub

        ''' <summary>
        ''' Applies each pair in dictionary order with String.Replace, so later pairs see the output
        ''' of earlier ones. With the default pairs, Say "hi" followed by CRLF comes back as Say
        ''' 'hi' followed by a single space.
        ''' </summary>
        Public Shared Function String2Csv(ByVal pstrValue As String, ByVal pCsvReplacementValues As Dictionary(Of String, String)) As String

            For Each lKvp As KeyValuePair(Of String, String) In pCsvReplacementValues
                pstrValue = pstrValue.Replace(lKvp.Key, lKvp.Value)
            Next

            Return pstrValue

        End Function

        ''' <summary>
        ''' When False, string values are still wrapped in double quotes but their content is
        ''' written unchanged.
        ''' </summary>
        Public Property ReplaceInvalidCsvValues As Boolean
            Get
                Return mbReplaceInvalidCsvValues
            End Get
            Set(ByVal Value As Boolean)
                mbReplaceInvalidCsvValues = Value
            End Set
        End Property

        Public ReadOnly Property CsvReplacementValues() As Dictionary(Of String, String)
            Get
                Return mCsvReplacementValues
            End Get
        End Property

        ''' <summary>
        ''' Defaults: a CRLF pair becomes one space and a double quote becomes a single quote,
        ''' keeping each value on one line and free of the quote character used to wrap it.
        ''' </summary>
        Private Function GetCsvReplacementValues() As Dictionary(Of String, String)

            Dim ldictValues As New Dictionary(Of String, String)
            ldictValues.Add(vbCrLf, " ")
            ldictValues.Add(Chr(34), Chr(39))

            Return (ldictValues)

        End Function

        Private Function GetDefaultExcelDataTypeMapping() As Dictionary(Of Type, String)

            Dim ldictMapping As Dictionary(Of Type, String)

            ldictMapping = New Dictionary(Of Type, String)
            ldictMapping.Add(GetType(String), "text")
            ldictMapping.Add(GetType(Guid), "text")
            ldictMapping.Add(GetType(Boolean), "int")
            ldictMapping.Add(GetType(Byte), "int")
            ldictMapping.Add(GetType(Int16), "int")
            ldictMapping.Add(GetType(Int32), "int")
            ldictMapping.Add(GetType(Int64), "int")
            ldictMapping.Add(GetType(Single), "double")
            ldictMapping.Add(GetType(Double), "double")
            ldictMapping.Add(GetType(Decimal), "double")
            ldictMapping.Add(GetType(DateTime), "datetime")

            Return (ldictMapping)

        End Function

        ''' <summary>
        ''' Builds one bracketed definition per table column, in column order, joined by " , ".
        ''' Translated columns are always declared with the type mapped for String, whatever their
        ''' source type. Example: table Orders with Id As Int32 and Name As String gives CREATE
        ''' TABLE [Orders] ( [Id] int , [Name] text).
        ''' </summary>
        Private Function GetCreateSQL(ByVal pDataView As DataView, ByVal pstrTableName As String) As String

            Dim lstrColumnDefinition As String = Nothing

            For Each lColumn As DataColumn In pDataView.Table.Columns
                ' The type check also runs for translated columns, so their source type must be
                ' mapped too.
                If Not (mExcelDataTypeMapping.ContainsKey(lColumn.DataType)) Then
                    Throw New Exception("Unbekannter Datentyp [" & lColumn.DataType.Name & "]" & vbCrLf & "Excel Export kann für diesen Datentyp nicht durchgeführt werden und muss über die Property ExcelDataTypeMapping erweitert werden")
                Else
                    If Not (lstrColumnDefinition Is Nothing) Then
                        lstrColumnDefinition &= " , "
                    End If
                    If mColumnTranslations.ContainsKey(lColumn.Caption) Then
                        lstrColumnDefinition &= "[" & mColumnTranslations(lColumn.Caption).Caption & "] " & mExcelDataTypeMapping(GetType(String))
                    Else
                        lstrColumnDefinition &= "[" & lColumn.Caption & "] " & mExcelDataTypeMapping(lColumn.DataType)
                    End If
                End If
            Next

            Return "CREATE TABLE [" & pstrTableName & "] ( " & lstrColumnDefinition & ")"

        End Function

        ''' <summary>
        ''' Boolean counts as numeric here, in line with its "int" mapping; String, Guid and
        ''' DateTime do not.
        ''' </summary>
        Private Function IsNumericType(ByVal pType As Type) As Boolean

            Select Case True
                Case pType.Equals(GetType(Boolean)), _
                 pType.Equals(GetType(Byte)), _
                 pType.Equals(GetType(Int16)), _
                 pType.Equals(GetType(Int32)), _
                 pType.Equals(GetType(Int64)), _
                 pType.Equals(GetType(Single)), _
                 pType.Equals(GetType(Double)), _
                 pType.Equals(GetType(Decimal))

                    Return (True)

                Case Else
                    Return (False)
            End Select

        End Function

        ''' <summary>
        ''' Dispatches on the runtime type of the cell value rather than the column's DataType;
        ''' DBNull becomes an empty field and any type not listed throws.
        ''' </summary>
        Private Function Value2CSV(ByVal pValue As Object) As String

            Dim lType As Type = pValue.GetType
            Select Case True
                ' VB converts True to -1 and False to 0, so booleans appear as -1 and 0.
                Case lType.Equals(GetType(Boolean)) : Return CInt(pValue).ToString
                Case lType.Equals(GetType(String)), lType.Equals(GetType(Guid)) : Return GetStringValueForCsv(pValue.ToString)
                ' Only the short date pattern is applied, so any time-of-day part is dropped.
                Case lType.Equals(GetType(DateTime)) : Return CDate(pValue).ToString(mDateTimeFormat.ShortDatePattern, mDateTimeFormat)
                ' Numbers use the writer's NumberFormat copy, e.g. the Double 1234.5 is written as
                ' 1234,5 when NumberDecimalSeparator is a comma.
                Case lType.Equals(GetType(Byte)) : Return CByte(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Int16)) : Return CShort(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Int32)) : Return CInt(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Int64)) : Return CLng(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Single)) : Return CSng(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Double)) : Return CDbl(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(Decimal)) : Return CDec(pValue).ToString(mNumberFormat)
                Case lType.Equals(GetType(DBNull)) : Return ""
                Case Else : Throw New Exception("Unbekannter Datentyp [" & lType.ToString & "]")
            End Select
        End Function

        ''' <summary>
        ''' An empty string stays empty and unquoted, looking the same as DBNull in the output; any
        ''' other string is optionally cleaned and then wrapped in double quotes.
        ''' </summary>
        Private Function GetStringValueForCsv(ByVal pstrValue As String) As String

            Dim pstrStringValue As String = ""

            If (pstrValue.Length > 0) Then

                If (ReplaceInvalidCsvValues = True) Then
                    pstrStringValue = String2Csv(pstrValue, CsvReplacementValues)
                Else
                    pstrStringValue = pstrValue
                End If

                pstrStringValue = Chr(34) & pstrStringValue & Chr(34)

            End If

            Return pstrStringValue

        End Function

        ''' <summary>
        ''' Uses the view's table name as the sheet name and refuses to overwrite an existing file.
        ''' </summary>
        Public Overloads Sub Export(ByVal pDataView As DataView, ByVal pstrFileName As String, ByVal penExportType As ExportType)
            Export(pDataView, pDataView.Table.TableName, pstrFileName, penExportType, False)
        End Sub

        Public Overloads Sub Export(ByVal pDataView As DataView, ByVal pstrTableName As String, ByVal pstrFileName As String, ByVal penExportType As ExportType)
            Export(pDataView, pstrTableName, pstrFileName, penExportType, False)
        End Sub

        Public Overloads Sub Export(ByVal pDataView As DataView, ByVal pstrFileName As String, ByVal penExportType As ExportType, ByVal pbOverride As Boolean)
            Export(pDataView, pDataView.Table.TableName, pstrFileName, penExportType, pbOverride)
        End Sub

        Public Overloads Sub Export(ByVal pDataView As DataView, ByVal pstrTableName As String, ByVal pstrFileName As String, ByVal penExportType As ExportType, ByVal pbOverride As Boolean)

            ' An existing file is an error unless pbOverride is True, in which case it is deleted
            ' before the export starts.
            If (System.IO.File.Exists(pstrFileName)) Then
                If Not (pbOverride = True) Then
                    Throw New System.IO.IOException("Die Datei [" & pstrFileName & "] ist schon vorhanden.")
                Else
                    System.IO.File.Delete(pstrFileName)
                End If
            End If

            If String.IsNullOrEmpty(pstrTableName) Then
                Throw New ArgumentNullException("pstrTableName")
            Else
                ' Spaces in the sheet name become underscores, e.g. "Order Items" is exported as
                ' "Order_Items".
                pstrTableName = pstrTableName.Replace(" ", "_")
            End If

            Select Case penExportType

                Case ExportType.Xls
                    ExportXLS(pDataView, pstrTableName, pstrFileName, False)

                Case ExportType.Csv
                    ExportCSV(pDataView, pstrTableName, pstrFileName)

                Case ExportType.Xlsx
                    ' In einer Arbeitsmappe können unabhängig von ihrem Format bis zu 1.048.576 Zeilen und 16.384 Spalten angezeigt werden.
                    ExportXLS(pDataView, pstrTableName, pstrFileName, True)

                Case Else
                    Throw New UnhandledEnumValueException(penExportType)

            End Select

        End Sub

        ''' <summary>
        ''' Header first: each caption, or its translated caption, in double quotes, separated by
        ''' CSVSeperator and ended with CRLF. Data rows follow in view order, so the DataView's sort
        ''' and row filter apply; CRLF is written only between rows, so the text ends without a line
        ''' break. With columns Id and Name and one row (1, "Ann") the result is "Id";"Name", CRLF,
        ''' then 1;"Ann".
        ''' </summary>
        Public Function ToCSV(ByVal pDataView As DataView) As String
            Dim lstrContent As New StringBuilder
            Dim lbIsFirst As Boolean
            Dim lbIsFirstRow As Boolean

            lbIsFirst = True
            For Each lColumn As DataColumn In pDataView.Table.Columns
                If lbIsFirst Then
                    lbIsFirst = False
                Else
                    lstrContent.Append(mstrCSVSeperator)
                End If
                If mColumnTranslations.ContainsKey(lColumn.Caption) Then
                    Dim lColumnTranslation As ColumnTranslation = mColumnTranslations(lColumn.Caption)
                    lstrContent.Append(Chr(34))
                    lstrContent.Append(lColumnTranslation.Caption)
                    lstrContent.Append(Chr(34))
                Else
                    lstrContent.Append(Chr(34))
                    lstrContent.Append(lColumn.Caption)
                    lstrContent.Append(Chr(34))
                End If
            Next
            lstrContent.Append(vbCrLf)

            lbIsFirstRow = True
            For Each lRow As DataRowView In pDataView
                If lbIsFirstRow Then
                    lbIsFirstRow = False
                Else
                    lstrContent.Append(vbCrLf)
                End If
                lbIsFirst = True
                For Each lColumn As DataColumn In pDataView.Table.Columns
                    If lbIsFirst Then
                        lbIsFirst = False
                    Else
                        lstrContent.Append(mstrCSVSeperator)
                    End If
                    If mColumnTranslations.ContainsKey(lColumn.Caption) Then
                        Dim lColumnTranslation As ColumnTranslation = mColumnTranslations(lColumn.Caption)
                        ' Formatting follows the runtime type of the translated value, not the
                        ' source column's type.
                        lstrContent.Append(Value2CSV(lColumnTranslation.Translate(lRow(lColumn.ColumnName))))
                    Else
                        lstrContent.Append(Value2CSV(lRow(lColumn.ColumnName)))
                    End If
                Next

            Next

            Return lstrContent.ToString

        End Function

        ''' <summary>
        ''' Validates captions, creates the sheet with CREATE TABLE, reads its empty schema back,
        ''' fills that table in memory and lets a data adapter insert every row in one Update call.
        ''' The connection is opened once and disposed when the Using block ends.
        ''' </summary>
        Private Sub ExportXLS(ByVal pDataView As DataView, ByVal pstrTableName As String, ByVal pstrFileName As String, ByVal xlsx As Boolean)

            Dim invalidColumnNames() As String = GetInvalidColumnNames(pDataView.Table)
            ' Runs before any connection is opened, so an invalid caption creates no sheet.
            If invalidColumnNames.Any() Then
                Throw New InvalidOperationException("Columns must not end with space characters. Invalid columns: " & String.Join(",", invalidColumnNames.Select(Function(c) "[" & c & "]")))
            End If

            Dim lstrCreateSQL As String = GetCreateSQL(pDataView, pstrTableName)
            Dim strExcelConnectionString As String = GetExcelConnectionString(pstrFileName, xlsx)

            With New DataFactory(New ConnectionString(strExcelConnectionString).CreateConnection)
                Using .Connection
                    .Connection.Open()
                    .Executer(lstrCreateSQL).NonQuery()

                    ' The trailing $ addresses the worksheet just created, so the returned
                    ' DataTable carries the sheet's columns and no rows.
                    Dim lstrSQL As String = "SELECT * FROM [" & pstrTableName & "$]"
                    Dim ldt As DataTable = .GetDataTable(lstrSQL)

                    Dim lrowNew As DataRow
                    For Each lrowData As DataRowView In pDataView
                        ' Rows made with NewRow and added to the table are in the Added state,
                        ' which makes the adapter's Update issue an INSERT for each of them.
                        lrowNew = ldt.NewRow
                        For Each lColumn As DataColumn In pDataView.Table.Columns
                            If mColumnTranslations.ContainsKey(lColumn.Caption) Then
                                Dim lColumnTranslation As ColumnTranslation = mColumnTranslations(lColumn.Caption)
                                ' Target columns are looked up by caption, or translated caption,
                                ' matching the names written into CREATE TABLE.
                                lrowNew(lColumnTranslation.Caption) = lColumnTranslation.Translate(lrowData(lColumn.ColumnName))
                            Else
                                lrowNew(lColumn.Caption) = lrowData(lColumn.ColumnName)
                            End If
                        Next
                        ldt.Rows.Add(lrowNew)
                    Next

                    Using lAdapterData As DbDataAdapter = CType(.GetDataAdapter(lstrSQL, False), DbDataAdapter)

                        ' Maps the adapter's default source table name onto the sheet so Update
                        ' writes to the right worksheet.
                        lAdapterData.TableMappings.Add("Table", pstrTableName & "$")

                        ' The command-builder type comes from the factory and is instantiated over
                        ' the adapter; bracket quoting lets captions with spaces or symbols appear
                        ' in the generated INSERT.
                        With CType(Activator.CreateInstance(.TypeCommandBuilder, lAdapterData), DbCommandBuilder)
                            .QuotePrefix = "["
                            .QuoteSuffix = "]"
                            lAdapterData.InsertCommand = .GetInsertCommand()
                        End With

                        lAdapterData.Update(ldt)

                    End Using

                End Using
            End With

        End Sub

        Private Sub ExportCSV(ByVal pDataView As DataView, ByVal pstrTableName As String, ByVal pstrFileName As String)
            ' Encoding.UTF8 writes a byte-order mark before the text.
            System.IO.File.WriteAllText(pstrFileName, ToCSV(pDataView), System.Text.Encoding.UTF8)

        End Sub

        ''' <summary>
        ''' ACE with "Excel 12.0 Xml" for .xlsx, the same provider XlsxOleDbProviderExists looks
        ''' for; Jet 4.0 with "Excel 8.0" for .xls.
        ''' </summary>
        Private Function GetExcelConnectionString(ByVal fileName As String, xlsx As Boolean) As String

            If xlsx Then
                Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fileName & ";Extended Properties=Excel 12.0 Xml;"
            Else
                Return "provider=Microsoft.Jet.OLEDB.4.0;Data source=" & fileName & ";Extended Properties=Excel 8.0;"
            End If

        End Function

	End Class

End Namespace
