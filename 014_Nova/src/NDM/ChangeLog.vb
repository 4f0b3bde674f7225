' Records which columns of a data row changed, with their old and new values, plus free-text hints
' tied to a table name, and turns that record into readable lines or into XML and back. A log
' comes from a DataRow holding original and current versions, from a table name and a text, or
' from XML through FromXML. GetDocument and FromXML round-trip because both convert values with
' the fixed SerializationCulture through Value2String and String2Value. Text output goes through
' Column.ToString, which may swap raw values for display values and picks its wording from shared
' switches that apply to every log in the process.
Imports Nova.Extensions
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.Text
Imports System.Xml

Namespace NDM
    ''' <summary>
    ''' UseToStringPlaceholders starts as False, so Column.ToString writes the long texts of
    ''' ChangeLogPlaceholderReplacements.Default until a caller sets it. Placeholders is only read
    ''' when it is True.
    ''' </summary>
    Public Class ChangeLog

        '*************************************************************************
        ' Zum Loggen von Änderungen in Datensätzen, als Basis für die Channels
        '*************************************************************************


#Region " Öffentliche Funktionen (Und ggf. Konstruktoren) "


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Eigenschaft, mit der festgestellt wird, ob einfache (für den Endnutzer bestimmte) Platzhalter verwendet werden sollen.
        ''' </summary>
        ''' <remarks>
        '''  Bei True werden die in Placeholders hinterlegten Platzhalter für die Einstellmöglichkeiten (RECORDED, CHANGEDTO, DELETED) verwendet,
        '''  bei False sind es diejenigen für den Ersatz von Langtexten in die Textfassungen (RECORDEDTEXT_DE, CHANGEDTO_DE, DELETED_DE)
        ''' </remarks>
        ''' -----------------------------------------------------------------------------
        Public Shared Property UseToStringPlaceholders() As Boolean

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Einfache (für den Endnutzer bestimmte) Platzhalter für Einstellmöglichkeiten.
        ''' </summary>
        ''' <remarks>
        '''  Defaultwert ChangeLogPlaceholders.Default, also:<br/>
        '''  RECORDED     = {RECORDED}    (erfasst)<br/>
        '''  CHANGEDTO    = {CHANGEDTO}   (geändert nach)<br/>
        '''  DELETED      = {DELETED}     (gelöscht)<br/>
        ''' </remarks>
        ''' -----------------------------------------------------------------------------
        Public Shared Property Placeholders() As IChangeLogPlaceholders = ChangeLogPlaceholders.Default


#End Region

#Region " Private Funktionen "

#End Region

#Region " Public Shared Funktionen "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Zahlenformat aus Regional- und Sprachoptionen
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared ReadOnly Property NumberFormat() As NumberFormatInfo
            Get
                ' Read on every call instead of being cached, so display text follows the current
                ' culture at formatting time. For example, a German culture writes 1234.5 as
                ' 1234,5, and an English one writes 1234.5.
                Return CultureInfo.CurrentCulture.NumberFormat
            End Get
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Datumsformat aus Regional- und Sprachoptionen
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared ReadOnly Property DateTimeFormat() As DateTimeFormatInfo
            Get
                ' Taken fresh from the current culture, so non-serialized date text must be parsed
                ' by GetDateValue under the same culture it was written with, or ParseExact can
                ' fail.
                Return CultureInfo.CurrentCulture.DateTimeFormat
            End Get
        End Property

        ''' <summary>
        ''' Backing field for SerializationCulture. It stays Nothing until the getter first runs or
        ''' a value is assigned.
        ''' </summary>
        Private Shared _serializationCulture As CultureInfo

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Festes Zahlen- und Datumsformat für die Serialisierung: dd.MM.yyyy bzw. dd.MM.yyyyTHH:mm:ss
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Property SerializationCulture() As CultureInfo
            Get
                ' Built lazily on first read. Assigning Nothing through the setter makes the next
                ' read rebuild this default.
                If _serializationCulture Is Nothing Then
                    ' CreateSpecificCulture yields a writable culture, which the next lines need
                    ' in order to overwrite its patterns.
                    _serializationCulture = CultureInfo.CreateSpecificCulture("de-DE")
                    _serializationCulture.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
                    _serializationCulture.DateTimeFormat.ShortTimePattern = "HH:mm:ss"
                    ' A value with both date and time is written as dd.MM.yyyyTHH:mm:ss. The T is
                    ' not a format specifier, so it is copied as a literal.
                    _serializationCulture.DateTimeFormat.FullDateTimePattern = "dd.MM.yyyyTHH:mm:ss"
                    ' With a comma separator, a Decimal 1234.5 serializes as 1234,5 and parses
                    ' back from that same text.
                    _serializationCulture.NumberFormat.NumberDecimalSeparator = ","
                End If

                Return _serializationCulture
            End Get
            Set(value As CultureInfo)
                ' A replacement culture must match the one that wrote existing XML, since
                ' String2Value parses with this culture's exact patterns and separators.
                _serializationCulture = value
            End Set
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Konvertiert einen Wert in einen String, wobei Datum/Uhrzeit, Zahlen und Kultur, falls benötigt, berücksichtigt werden.
        ''' </summary>
        ''' <param name="pObject">Objekt welches konvertiert werden soll</param>
        ''' <returns>Konvertierter String</returns>
        ''' -----------------------------------------------------------------------------
        Public Shared Function Value2String(ByVal pObject As Object, Optional ByVal forSerialization As Boolean = False) As String
            ' The TypeOf tests run in order and the first match wins. Integer and Boolean values
            ' use plain ToString, and only Single, Double, Decimal and Date honour
            ' forSerialization. Nothing matches no case, so it reaches Case Else, where GetType on
            ' it throws a NullReferenceException.
            Select Case True
                Case TypeOf pObject Is Boolean
                    Return CBool(pObject).ToString

                Case TypeOf pObject Is Byte
                    Return CByte(pObject).ToString

                Case TypeOf pObject Is Int16
                    Return CShort(pObject).ToString

                Case TypeOf pObject Is Int32
                    Return CInt(pObject).ToString

                Case TypeOf pObject Is Int64
                    Return CLng(pObject).ToString

                Case TypeOf pObject Is Single
                    Return CSng(pObject).ToString(GetNumberFormat(forSerialization))

                Case TypeOf pObject Is Double
                    Return CDbl(pObject).ToString(GetNumberFormat(forSerialization))

                Case TypeOf pObject Is Decimal
                    Return CDec(pObject).ToString(GetNumberFormat(forSerialization))

                Case TypeOf pObject Is Date
                    Return GetDateString(CDate(pObject), forSerialization)

                Case TypeOf pObject Is String
                    Return CStr(pObject)

                Case TypeOf pObject Is Guid
                    Return CType(pObject, Guid).ToString()

                Case TypeOf pObject Is DBNull
                    ' Written as the literal text DBNull, which String2Value tests first to
                    ' restore DBNull.Value.
                    Return "DBNull"

                Case Else
                    ' Any other type ends the conversion with an exception naming the type; a byte
                    ' array column is one example.
                    Throw New Exception("Unbekannter Datentyp [" & pObject.GetType.FullName & "]")

            End Select
        End Function

        ''' <summary>
        ''' Inverse of Value2String: pType picks the parser. forSerialization must equal the flag
        ''' used when writing, because numbers and dates are parsed with that culture. Bad text
        ''' surfaces as the parsers' own FormatException or OverflowException.
        ''' </summary>
        Public Shared Function String2Value(ByVal pstrValue As String, ByVal pType As Type, Optional ByVal forSerialization As Boolean = False) As Object
            Select Case True
                ' Tested before the type, so the text DBNull yields DBNull.Value for every type,
                ' including a String column whose content really is that word.
                Case pstrValue = "DBNull"
                    Return DBNull.Value

                Case pType Is GetType(Boolean)
                    Return Boolean.Parse(pstrValue)

                Case pType Is GetType(Byte)
                    Return Byte.Parse(pstrValue)

                Case pType Is GetType(Int16)
                    Return Int16.Parse(pstrValue)

                Case pType Is GetType(Int32)
                    Return Int32.Parse(pstrValue)

                Case pType Is GetType(Int64)
                    Return Int64.Parse(pstrValue)

                Case pType Is GetType(Single)
                    Return Single.Parse(pstrValue, GetNumberFormat(forSerialization))

                Case pType Is GetType(Double)
                    Return Double.Parse(pstrValue, GetNumberFormat(forSerialization))

                Case pType Is GetType(Decimal)
                    Return Decimal.Parse(pstrValue, GetNumberFormat(forSerialization))

                Case pType Is GetType(Date)
                    Return GetDateValue(pstrValue, forSerialization)

                Case pType Is GetType(String)
                    Return pstrValue

                Case pType Is GetType(Guid)
                    Return Guid.Parse(pstrValue)


                Case Else
                    ' A Nothing pType, which Type.GetType returns for a name it cannot resolve,
                    ' also ends up here and fails on FullName.
                    Throw New Exception("Unbekannter Datentyp [" & pType.FullName & "]")

            End Select
        End Function

        ''' <summary>
        ''' Rebuilds a log written by GetDocument. Each child of the root must be an element named
        ''' column or ndmunmanaged, in any order, or an exception is thrown. Values are parsed with
        ''' forSerialization True to match how they were written.
        ''' </summary>
        Public Shared Function FromXML(ByVal pstrXML As String) As ChangeLog
            Dim objChangeLog As New ChangeLog
            Dim objDOM As New XmlDocument
            objDOM.LoadXml(pstrXML)
            For Each objElement As XmlElement In objDOM.DocumentElement.ChildNodes
                Select Case objElement.Name
                    Case "column"
                        ' The type attribute holds a full type name without an assembly.
                        ' Type.GetType resolves that for framework types such as System.Int32.
                        Dim clmType As Type = Type.GetType(objElement.GetAttribute("type"))
                        objChangeLog.Columns.Add(New ChangeLog.Column(clmType, _
                                                                      objElement.GetAttribute("name"), _
                                                                      String2Value(objElement.GetAttribute("oldvalue"), clmType, True), _
                                                                      String2Value(objElement.GetAttribute("newvalue"), clmType, True)))
                    Case "ndmunmanaged"
                        ' GetAttribute returns an empty string when tablename is absent, and
                        ' ndmUnmanaged.ToString then leaves out the table prefix.
                        objChangeLog.NDMUnmanagedHints.Add(New ChangeLog.ndmUnmanaged(objElement.GetAttribute("tablename"), objElement.InnerText))
                    Case Else
                        Throw New Exception("Unbekanntes Element [" & objElement.Name & "]")
                End Select
            Next
            Return objChangeLog
        End Function

        ''' <summary>
        ''' Gibt das Datum oder Zeitpunkt als String analog ShortDatePattern bzw. ShortTimePattern oder FullDateTimePattern zurück
        ''' </summary>
        ''' <param name="datum">Zu konvertierendes Datum</param>
        ''' <param name="forSerialization">Kennzeichen serialization</param>
        ''' <returns>Konvertierter String</returns>
        Public Shared Function GetDateString(ByVal datum As Date, ByVal forSerialization As Boolean) As String
            ' The pattern depends on which parts the value has, as judged by the HasDatePart and
            ' HasTimePart extensions. Both parts give FullDateTimePattern, date only gives
            ' ShortDatePattern, and time only gives ShortTimePattern. GetDateValue must later pick
            ' the same pattern for ParseExact to succeed.
            If datum.HasDatePart AndAlso datum.HasTimePart Then
                Return datum.ToString(GetDateTimeFormat(forSerialization).FullDateTimePattern)
            ElseIf datum.HasDatePart AndAlso Not datum.HasTimePart Then
                Return datum.ToString(GetDateTimeFormat(forSerialization).ShortDatePattern)
            ElseIf Not datum.HasDatePart AndAlso datum.HasTimePart Then
                Return datum.ToString(GetDateTimeFormat(forSerialization).ShortTimePattern)
            Else
                ' A value with neither part falls back to the short date pattern, the same
                ' fallback GetDateValue uses.
                Return datum.ToString(GetDateTimeFormat(forSerialization).ShortDatePattern)
            End If
        End Function


        ''' <param name="pstrValue">zu konvertierender Datum bzw. Zeitstring</param>
        ''' <returns>Ergebnis des Parsens ohne die Werte mit 0 vorzueintragen</returns>
        ''' <remarks>da beim parsen z.B. nur einer Zeit ohne Datum die Werte mit absoluter 0 vorbelegt werden </remarks>
        Private Shared Function GetDateValue(ByVal pstrValue As String, ByVal forSerialization As Boolean) As Date


            ' This is the format provider for ParseExact; it is replaced by the serialization
            ' culture's format when forSerialization is True.
            Dim format As DateTimeFormatInfo = ChangeLog.DateTimeFormat
            Dim culture As CultureInfo
            If (forSerialization = True) Then
                ' Reading the SerializationCulture property here first ensures the backing field
                ' read on the next line is initialized.
                format = ChangeLog.SerializationCulture.DateTimeFormat
                culture = _serializationCulture
            Else
                culture = System.Globalization.CultureInfo.CurrentCulture
            End If

            '---------------------------Hier müssen wir den strValue untersuchen on Uhrzeit ohen Datum , Datum ohne Uhrzeit oder Datum und Uhrzeit
            Dim myFormat As String
            ' The IsDateTime, IsDateOnly and IsTimeOnly checks pick the pattern that ParseExact
            ' will demand. Text matching none of them gets the short date pattern, and any
            ' mismatch between text and pattern makes ParseExact throw a FormatException.
            If StringExtensions.IsDateTime(pstrValue, culture) Then
                myFormat = ChangeLog.GetDateTimeFormat(forSerialization).FullDateTimePattern
            ElseIf StringExtensions.IsDateOnly(pstrValue, culture) Then
                myFormat = ChangeLog.GetDateTimeFormat(forSerialization).ShortDatePattern
            ElseIf StringExtensions.IsTimeOnly(pstrValue, culture) Then
                myFormat = ChangeLog.GetDateTimeFormat(forSerialization).ShortTimePattern
            Else
                myFormat = ChangeLog.GetDateTimeFormat(forSerialization).ShortDatePattern
            End If

            '   Übergabe an die Parse Funktion, die vom jeweiligen Format, bzw. Information die Datum oder/und Zeit enthält, macht.


            '----------------------------------------------------------------------------------------------------------------------------------------


            Return Date.ParseExact(pstrValue, myFormat, format)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Zahlenformat aus Regional- und Sprachoptionen
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetNumberFormat(ByVal serialization As Boolean) As NumberFormatInfo
            ' Value2String and String2Value both use this, so for a given flag numbers are written
            ' and parsed with the same provider.
            If serialization Then
                Return SerializationCulture.NumberFormat
            Else
                Return NumberFormat
            End If
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Datumsformat aus Regional- und Sprachoptionen
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetDateTimeFormat(ByVal serialization As Boolean) As DateTimeFormatInfo
            ' GetDateString and GetDateValue both use this, so a flag selects the same patterns
            ' for writing and for parsing.
            If serialization Then
                Return SerializationCulture.DateTimeFormat
            Else
                Return DateTimeFormat
            End If
        End Function

#End Region

#Region " Class Column "

        ''' <summary>
        ''' Holds one changed column: its data type, its name, and its values before and after. A
        ''' DBNull old value marks a newly set value, and a DBNull new value marks a removed one. If
        ''' both are DBNull, the entry cannot be turned into text.
        ''' </summary>
        Public Class Column

            ''' <summary>
            ''' Values are kept as given. The DataRow constructor passes the original row value as
            ''' old and the current one as new.
            ''' </summary>
            Public Sub New(ByVal pType As Type, ByVal pstrName As String, ByVal pOldValue As Object, ByVal pNewValue As Object)
                _Type = pType
                _Name = pstrName
                _OldValue = pOldValue
                _NewValue = pNewValue
            End Sub

            Private _Type As Type
            Private _Name As String
            Private _OldValue As Object
            Private _NewValue As Object

            Public ReadOnly Property Type() As Type
                Get
                    Return _Type
                End Get
            End Property

            Public ReadOnly Property Name() As String
                Get
                    Return _Name
                End Get
            End Property

            Public ReadOnly Property OldValue() As Object
                Get
                    Return _OldValue
                End Get
            End Property

            Public ReadOnly Property NewValue() As Object
                Get
                    Return _NewValue
                End Get
            End Property

            ''' <summary>
            ''' Without a table name or relations, the raw column name and raw values are used.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return ToString(Nothing, Nothing)
            End Function

            Public Overloads Function ToString(ByVal pstrTableName As String) As String
                Return ToString(pstrTableName, Nothing)
            End Function

            ''' <summary>
            ''' The shown name is the ColumnCaption caption when a table name is given and a caption
            ''' exists; otherwise it is the column name. Values are swapped for display values when
            ''' a lookup exists, taken from the caption first and otherwise from a relation in
            ''' pRelations keyed by the column name. The DBNull state of the raw values then selects
            ''' recorded, changed or deleted wording.
            ''' </summary>
            Public Overloads Function ToString(ByVal pstrTableName As String, ByVal pRelations As Utility.Relations) As String
                Dim strReturn As String
                Dim objOldDisplayValue As Object
                Dim objNewDisplayValue As Object
                Dim strName As String
                Dim objID2DisplayMember As ID2DisplayMember
                Dim objColumnCaption As ColumnCaption

                'Serialisierung Displayvalue wird erzeugt
                If pstrTableName IsNot Nothing Then
                    objColumnCaption = New ColumnCaption(pstrTableName, Me.Name)
                    If objColumnCaption.Exists Then
                        strName = objColumnCaption.Caption
                        objID2DisplayMember = objColumnCaption.ID2DisplayMember
                    Else
                        strName = Me.Name
                    End If
                Else
                    strName = Me.Name
                End If

                ' Only consulted when the caption supplied no lookup. The relation's primary table
                ' resolves the stored key to a display value.
                If objID2DisplayMember Is Nothing AndAlso pRelations IsNot Nothing AndAlso pRelations.HasRelation(Name) Then
                    objID2DisplayMember = New ID2DisplayMember(pRelations.GetRelation(Name)(Utility.Relations.Relation.TableID.Primary))
                    'Neu angelegte, also mit losem Unterbau ausgestattete Relations des Relations.Preprocessors verwenden
                End If
                If objID2DisplayMember IsNot Nothing AndAlso objID2DisplayMember.Exists Then

                    ' DBNull is never passed to the lookup, so its display value stays Nothing and
                    ' falls back to DBNull below.
                    If Not OldValue Is DBNull.Value Then
                        objOldDisplayValue = objID2DisplayMember.GetDisplayValue(OldValue)
                    End If 'DisplayValue nur für StringResolver

                    If Not NewValue Is DBNull.Value Then
                        objNewDisplayValue = objID2DisplayMember.GetDisplayValue(NewValue)
                    End If
                End If


                ' If the lookup returns Nothing, or there is no lookup at all, the raw value is
                ' kept as the display value.
                If objOldDisplayValue Is Nothing Then
                    objOldDisplayValue = OldValue
                End If

                If objNewDisplayValue Is Nothing Then
                    objNewDisplayValue = NewValue
                End If


                ' The case is chosen on raw values. Example with UseToStringPlaceholders False:
                ' old DBNull and new 5 give "Qty erfasst [5]", old 3 and new 5 give "Qty [3]
                ' geändert nach [5]", and old 3 and new DBNull give "Qty [3] gelöscht". Values are
                ' formatted with the current culture.
                Select Case True
                    Case OldValue Is DBNull.Value And Not NewValue Is DBNull.Value
                        strReturn = String.Format("{0} {1} [{2}]", strName, GetTextOrPlaceholder("RecordedPlaceholder"), ChangeLog.Value2String(objNewDisplayValue))

                    Case Not OldValue Is DBNull.Value And Not NewValue Is DBNull.Value
                        strReturn = String.Format("{0} [{1}] {2} [{3}]", strName, ChangeLog.Value2String(objOldDisplayValue), GetTextOrPlaceholder("ChangedToPlaceholder"), ChangeLog.Value2String(objNewDisplayValue))

                    Case Not OldValue Is DBNull.Value And NewValue Is DBNull.Value
                        strReturn = String.Format("{0} [{1}] {2}", strName, ChangeLog.Value2String(objOldDisplayValue), GetTextOrPlaceholder("DeletedPlaceholder"))

                    Case Else
                        ' Reached when both values are DBNull. The DataRow constructor never
                        ' records that pair, but FromXML can load it.
                        Throw New Exception("Unbekannter Änderungsfall")

                End Select

                Return strReturn
            End Function

            ''' <summary>
            ''' Maps a placeholder name to either the configurable token in ChangeLog.Placeholders
            ''' or the fixed long text of ChangeLogPlaceholderReplacements.Default. The choice
            ''' follows UseToStringPlaceholders as it stands at call time.
            ''' </summary>
            Private Function GetTextOrPlaceholder(ByVal placeholderName As String) As String
                Select Case placeholderName
                    Case "RecordedPlaceholder"
                        If UseToStringPlaceholders Then
                            Return ChangeLog.Placeholders.RecordedPlaceholder
                        Else
                            Return ChangeLogPlaceholderReplacements.Default.RecordedPlaceholderReplacement
                        End If
                    Case "ChangedToPlaceholder"
                        If UseToStringPlaceholders Then
                            Return ChangeLog.Placeholders.ChangedToPlaceholder
                        Else
                            Return ChangeLogPlaceholderReplacements.Default.ChangedToPlaceholderReplacement
                        End If
                    Case "DeletedPlaceholder"
                        If UseToStringPlaceholders Then
                            Return ChangeLog.Placeholders.DeletedPlaceholder
                        Else
                            Return ChangeLogPlaceholderReplacements.Default.DeletedPlaceholderReplacement
                        End If
                    Case Else
                        Throw New NotImplementedException("Unbekannter Platzhalter: " & placeholderName)
                End Select
            End Function

        End Class

#End Region

#Region " Class NDMUnmanaged "

        ''' <summary>
        ''' A free-text note tied to a table, kept beside column changes and stored in XML as an
        ''' ndmunmanaged element.
        ''' </summary>
        Public Class ndmUnmanaged

            Public Sub New(ByVal pstrTableName As String, ByVal pstrText As String)
                mstrTableName = pstrTableName
                mstrText = pstrText
            End Sub

            Private mstrTableName As String
            Private mstrText As String

            Public ReadOnly Property TableName() As String
                Get
                    Return mstrTableName
                End Get
            End Property

            Public ReadOnly Property Text() As String
                Get
                    Return mstrText
                End Get
            End Property

            Public Overrides Function ToString() As String
                Dim strReturn As String
                ' The prefix appears only for a non-empty table name. Table Stock with text moved
                ' gives "Stock:", a line break, then "moved".
                If mstrTableName IsNot Nothing AndAlso mstrTableName.Length > 0 Then strReturn = mstrTableName & ":" & vbCrLf
                strReturn &= mstrText
                Return strReturn
            End Function

        End Class

#End Region

        ''' <summary>
        ''' The read-only properties hand out these lists, so callers and FromXML add entries
        ''' directly. Entry order is the output order in GetDocument and ToString.
        ''' </summary>
        Private _Columns As New List(Of Column)
        Private _NDMUnmanagedHints As New List(Of ndmUnmanaged)

#Region " Konstruktoren "

        ''' <summary>
        ''' Used by FromXML, which then fills the lists itself.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' An unchanged row yields a log with no column entries.
        ''' </summary>
        Public Sub New(ByVal pRow As DataRow)
            Dim objColumn As DataColumn
            For Each objColumn In pRow.Table.Columns
                ' Compares the current and the original version of each cell, and only differing
                ' cells become entries. The row must hold both versions, as reading
                ' DataRowVersion.Original on a row without one throws. Two DBNull values count as
                ' equal and are skipped. The ColumnName is stored as the name, and
                ' Column.ToString looks up ColumnCaption and the relation by it.
                If Not pRow.Item(objColumn).Equals(pRow.Item(objColumn, DataRowVersion.Original)) Then
                    ' DataType is kept so GetDocument can write the type name and FromXML can
                    ' parse values back into that type.
                    Columns.Add(New Column(objColumn.DataType, _
                                           objColumn.ColumnName, _
                                           pRow.Item(objColumn, DataRowVersion.Original), _
                                           pRow.Item(objColumn)))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Produces a log with no column entries and one hint.
        ''' </summary>
        Public Sub New(ByVal pstrTableName As String, ByVal pstrText As String)
            NDMUnmanagedHints.Add(New ndmUnmanaged(pstrTableName, pstrText))
        End Sub


#End Region

#Region " Properties "

        Public ReadOnly Property Columns() As List(Of Column)
            Get
                Return _Columns
            End Get
        End Property

        Public ReadOnly Property NDMUnmanagedHints() As List(Of ndmUnmanaged)
            Get
                Return _NDMUnmanagedHints
            End Get
        End Property

#End Region

#Region " Public Funktionen "


        ''' <summary>
        ''' Writes one column element per entry, then one ndmunmanaged element per hint. Values go
        ''' through Value2String with forSerialization True, so FromXML can read them back. For
        ''' example, an Int32 column Qty going from DBNull to 7 becomes type System.Int32, oldvalue
        ''' DBNull, newvalue 7.
        ''' </summary>
        Public Function GetDocument() As XmlDocument
            Dim objDOM As New XmlDocument
            objDOM.AppendChild(objDOM.CreateElement("ChangeLog"))
            For Each objColumn As Column In Columns
                Dim objXmlElement As XmlElement = objDOM.CreateElement("column")
                Dim objXmlAttribute As XmlAttribute
                objXmlAttribute = objDOM.CreateAttribute("name")
                objXmlAttribute.Value = objColumn.Name
                objXmlElement.Attributes.Append(objXmlAttribute)

                objXmlAttribute = objDOM.CreateAttribute("type")
                ' Type.ToString gives the full name without an assembly, which FromXML hands to
                ' Type.GetType.
                objXmlAttribute.Value = objColumn.Type.ToString
                objXmlElement.Attributes.Append(objXmlAttribute)

                objXmlAttribute = objDOM.CreateAttribute("oldvalue")
                objXmlAttribute.Value = Value2String(objColumn.OldValue, True)
                objXmlElement.Attributes.Append(objXmlAttribute)

                objXmlAttribute = objDOM.CreateAttribute("newvalue")
                objXmlAttribute.Value = Value2String(objColumn.NewValue, True)
                objXmlElement.Attributes.Append(objXmlAttribute)

                objDOM.DocumentElement.AppendChild(objXmlElement)
            Next
            For Each objHint As ndmUnmanaged In NDMUnmanagedHints
                Dim objXmlElement As XmlElement = objDOM.CreateElement("ndmunmanaged")
                Dim objXmlAttribute As XmlAttribute
                objXmlAttribute = objDOM.CreateAttribute("tablename")
                objXmlAttribute.Value = objHint.TableName
                objXmlElement.Attributes.Append(objXmlAttribute)

                ' Stored as element content, and the DOM escapes markup characters in it when the
                ' document is saved.
                objXmlElement.InnerText = objHint.Text

                objDOM.DocumentElement.AppendChild(objXmlElement)
            Next
            Return objDOM
        End Function

        Public Overrides Function ToString() As String
            Return ToString(Nothing, Nothing)
        End Function

        Public Overloads Function ToString(ByVal pstrTableName As String) As String
            Return ToString(pstrTableName, Nothing)
        End Function

        ''' <param name="pRelations">Relations.Preprocessor: Damit lassen sich Displaywerte vom usprünglichen Verknüpfungswert (GUID) unterscheiden. z.B. <i>Lager</i> im Unterschied zur Datenbank-ID (GUID) </param>
        Public Overloads Function ToString(ByVal pstrTableName As String, ByVal pRelations As Utility.Relations) As String
            ' Writes one line per column and then one per hint, each ended by AppendLine's
            ' newline. An empty log returns an empty string.
            Dim strReturn As New StringBuilder
            For Each objColumn As Column In Columns
                strReturn.AppendLine(objColumn.ToString(pstrTableName, pRelations))
            Next
            For Each objHint As ndmUnmanaged In NDMUnmanagedHints
                strReturn.AppendLine(objHint.ToString)
            Next
            Return strReturn.ToString
        End Function


#End Region

    End Class

End Namespace
