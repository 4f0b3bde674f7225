Namespace Utility
    ''' <summary>
    ''' Helferklasse für die die Erstellung von Datenbank-Abfragen. Es können mehrere Where-Bedingungen hinzugefügt werden.
    ''' </summary>
    Public Class QueryBuilder
        Private _sqlSelect As String = ""
        Private _sqlJoin As String = ""
        Private _whereSql As String = ""
        Private _whereTitel As String = ""
        Private _orderBy As String = ""
        Private ReadOnly _parameters As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        Public Shared Function GetDateSpanSqlCondition(ByVal validFromFieldName As String,
                                                       ByVal validUntilFieldName As String,
                                                       ByVal dateParameterName As String) As String
            Return "(" & validFromFieldName & " IS Null OR " & validFromFieldName & " <= " & dateParameterName & ")" &
                   " AND " &
                   "(" & validUntilFieldName & " IS Null OR " & validUntilFieldName & " >= " & dateParameterName & ")"
        End Function

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameter die die Query mitbringt.
        ''' </summary>
        Public ReadOnly Property Parameters() As IDictionary(Of String, Object)
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Definiert die auszuführende Abfrage.
        ''' </summary>
        Public Property SQL_Select() As String
            Get
                Return _sqlSelect
            End Get
            Set(ByVal value As String)
                _sqlSelect = value
            End Set
        End Property

        ''' <summary>
        ''' Definiert die mit der Query zu joinenden Tabellen.
        ''' </summary>
        Public Property SQL_Join() As String
            Get
                Return _sqlJoin
            End Get
            Set(ByVal value As String)
                _sqlJoin = value
            End Set
        End Property

        ''' <summary>
        ''' Definiert die auszuführende Abfrage.
        ''' </summary>
        Public Property SQL_Where() As String
            Get
                Return _whereSql
            End Get
            Set(ByVal value As String)
                _whereSql = value
            End Set
        End Property

        ''' <summary>
        ''' Human-readable counterpart of SQL_Where, joined with "Und" and "Oder". Only the
        ''' Add...Condition methods and Clear change it, so setting SQL_Where directly leaves this
        ''' title as it was.
        ''' </summary>
        Public ReadOnly Property Titel_Where() As String
            Get
                Return _whereTitel
            End Get
        End Property

        Public Property SQL_OrderBy() As String
            Get
                Return _orderBy
            End Get
            Set(ByVal value As String)
                _orderBy = value
            End Set
        End Property

        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu. Bereits vorhandene Bedingungen werden mit 'AND' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        Public Function AddWhereCondition(sql As String) As String
            Return AddWhereCondition(sql, String.Empty)
        End Function
        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu. Bereits vorhandene Bedingungen werden mit 'AND' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        ''' <param name="titel">Kurzer Titel und Beschreibung der Abfrage</param>
        Public Function AddWhereCondition(sql As String, titel As String) As String
            ' Conditions are chained without parentheses, so mixed calls follow SQL precedence,
            ' where AND binds tighter than OR. Example: Where "A", then Or "B", then Where "C"
            ' yields "A OR B AND C", read as A OR (B AND C). The return value is the whole
            ' accumulated condition, not just the new part.
            If Not String.IsNullOrEmpty(_whereSql) Then
                _whereSql &= " AND "
            End If
            _whereSql &= sql
            If Not String.IsNullOrEmpty(_whereTitel) Then
                _whereTitel &= " Und "
            End If
            _whereTitel &= titel
            Return _whereSql
        End Function
        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu und hängt den Parameter bestehend aus Parametername und Parameterwert an. Bereits vorhandene Bedingungen werden mit 'AND' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        ''' <param name="pstrParameterName">Name des anzuhängenden Parameters</param>
        ''' <param name="pobjParameterValue">Wert des anzuhängenden Parameters</param>
        Public Function AddWhereCondition(sql As String, pstrParameterName As String, pobjParameterValue As Object) As String
            ' The condition is appended before the parameter, so if AddParameter throws on a
            ' clashing value the condition still stays in the where text.
            AddWhereCondition(sql)
            AddParameter(pstrParameterName, pobjParameterValue)
            Return _whereSql
        End Function
        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu und hängt den Parameter bestehend aus Parametername und Parameterwert an. Bereits vorhandene Bedingungen werden mit 'AND' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        ''' <param name="titel">Kurzer Titel bzw. Beschreibung für die Anwender-GUI</param>
        ''' <param name="parameterName">Name des anzuhängenden Parameters</param>
        ''' <param name="parameterValue">Wert des anzuhängenden Parameters</param>
        Public Function AddWhereCondition(sql As String, titel As String, parameterName As String, parameterValue As Object) As String
            ' Same order as above: a throwing AddParameter leaves the condition already appended.
            AddWhereCondition(sql, titel)
            AddParameter(parameterName, parameterValue)
            Return _whereSql
        End Function

#Region "Add OR Clauses"
        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu. Bereits vorhandene Bedingungen werden mit 'OR' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        Public Function AddOrCondition(sql As String) As String
            Return AddOrCondition(sql, String.Empty)
        End Function

        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu. Bereits vorhandene Bedingungen werden mit 'OR' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        Public Function AddOrCondition(sql As String, titel As String) As String
            ' Same chaining as the AND form; OR is grouped with what came before only by SQL
            ' precedence.
            If Not String.IsNullOrEmpty(_whereSql) Then
                _whereSql &= " OR "
            End If
            _whereSql &= sql
            If Not String.IsNullOrEmpty(_whereTitel) Then
                _whereTitel &= " Oder "
            End If
            _whereTitel &= titel
            Return _whereSql
        End Function

        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu und hängt den Parameter bestehend aus Parametername und Parameterwert an. Bereits vorhandene Bedingungen werden mit 'OR' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        ''' <param name="pstrParameterName">Name des anzuhängenden Parameters</param>
        ''' <param name="pobjParameterValue">Wert des anzuhängenden Parameters</param>
        Public Function AddOrCondition(sql As String, pstrParameterName As String, pobjParameterValue As Object) As String
            ' As in the AND form, a throwing AddParameter leaves the condition appended.
            AddOrCondition(sql)
            AddParameter(pstrParameterName, pobjParameterValue)
            Return _whereSql
        End Function

        ''' <summary>
        ''' Fügt eine weitere SQL Where-Bedingung hinzu und hängt den Parameter bestehend aus Parametername und Parameterwert an. Bereits vorhandene Bedingungen werden mit 'OR' Bedingungen gelöst. 
        ''' </summary>
        ''' <param name="sql">Auszuführende Abfrage</param>
        ''' <param name="titel">Kurzer Titel bzw. Beschreibung für die Anwender-GUI</param>
        ''' <param name="pstrParameterName">Name des anzuhängenden Parameters</param>
        ''' <param name="pobjParameterValue">Wert des anzuhängenden Parameters</param>
        Public Function AddOrCondition(sql As String, titel As String, pstrParameterName As String, pobjParameterValue As Object) As String
            AddOrCondition(sql, titel)
            AddParameter(pstrParameterName, pobjParameterValue)
            Return _whereSql
        End Function
#End Region

        ''' <summary>
        ''' Joins are kept in call order and separated by one space; each part must carry its own
        ''' JOIN keyword.
        ''' </summary>
        Public Function AddJoin(strJoin As String) As String
            If String.IsNullOrEmpty(_sqlJoin) Then
                _sqlJoin = strJoin
            Else
                _sqlJoin &= " " & strJoin
            End If
            Return _sqlJoin
        End Function

        ''' <summary>
        ''' Setzt die Query zusammen.
        ''' </summary>
        Public Function GetSQL() As String
            ' Parts are assembled as select, join, WHERE, ORDER BY. The WHERE and ORDER BY
            ' keywords are added here, so SQL_Where and SQL_OrderBy must not contain them, and
            ' SQL_Select must include its own FROM part.
            Dim newSql As String = _sqlSelect
            If Not String.IsNullOrEmpty(_sqlJoin) Then
                newSql &= " " & _sqlJoin
            End If
            If Not String.IsNullOrEmpty(_whereSql) Then
                newSql &= " WHERE " & _whereSql
            End If
            If Not String.IsNullOrEmpty(_orderBy) Then
                newSql &= " ORDER BY " & _orderBy
            End If
            Return newSql
        End Function

        Public Function GetWhereCondition() As String
            Return _whereSql
        End Function

        ''' <summary>
        ''' Setzt die Query zusammen und gibt das Datenbank-Kommando zur weiteren Vervollständigung in Form eines IDbCommand-Objekts zurück.
        ''' </summary>
        Public Function GetCommand(pDataFactory As Nova.Utility.DataFactory) As System.Data.IDbCommand
            ' A new command is built on each call. Every stored parameter is passed under its
            ' dictionary key, so the keys must match the placeholder names in the SQL text.
            Dim cmd As System.Data.IDbCommand = pDataFactory.GetCommand(Me.GetSQL())
            For Each aName As String In _parameters.Keys
                Nova.Utility.DataFactory.AddParameter(cmd, aName, _parameters(aName))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Löscht alle Informationen
        ''' </summary>
        Public Sub Clear()
            ' Only the where part, its title and the parameters are reset; select, join and order
            ' by keep their values.
            _whereSql = ""
            _whereTitel = ""
            _parameters.Clear()
        End Sub

        Public Sub AddParameters(pParameters As IDictionary(Of String, Object))
            ' This goes straight to Dictionary.Add, so an existing name throws ArgumentException
            ' even when the value is equal, unlike AddParameter.
            For Each aPair As KeyValuePair(Of String, Object) In pParameters
                Me.Parameters.Add(aPair.Key, aPair.Value)
            Next
        End Sub

        Public Sub AddParameter(parameterName As String, parameterValue As Object)
            ' Adding the same name again is allowed only with an equal value, and then it does
            ' nothing. Equals is type-sensitive, so an Integer 1 and a Long 1 count as different
            ' and throw. Names are compared case-sensitively.
            If _parameters.ContainsKey(parameterName) Then
                If Object.Equals(_parameters(parameterName), parameterValue) = False Then
                    Throw New ParameterAlreadyExistsException(parameterName, parameterValue)
                End If
            Else
                _parameters.Add(parameterName, parameterValue)
            End If
        End Sub

#Region "Member: Exceptions"
        ''' <summary>
        ''' Die ParameterAlreadyExistsException-Klasse....
        ''' </summary>
        Public Class ParameterAlreadyExistsException
            Inherits Exception

            Private ReadOnly _parameterName As String
            Private ReadOnly _parameterValue As Object

            Public Sub New(parameterName As String, parameterValue As Object)
                MyBase.New
                _parameterName = parameterName
                _parameterValue = parameterValue
            End Sub

            ''' <summary>
            ''' Reports the rejected new value, not the one already stored.
            ''' </summary>
            Public Overrides ReadOnly Property Message As String
                Get
                    Return "Der Parameter [" & _parameterName & "] existiert bereits mit einem anderen Parameterwert." _
                           & "Daher kann der Parameter mit dem neuen Wert [" & If(_parameterValue Is Nothing, "", _parameterValue.ToString()) & "] nicht hinzugefügt werden."
                End Get
            End Property
        End Class
#End Region

    End Class
End Namespace
