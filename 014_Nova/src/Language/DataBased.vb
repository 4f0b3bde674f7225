' Reads and writes localized texts kept in a database table with one row per text key and one
' column per language; the column name is the culture name with "-" turned into "_". A Connection
' must be assigned first, because every query goes through the DataFactory it creates. Reads run a
' cached parameterized SELECT, and writes first ask Exists and then run an UPDATE or an INSERT.
' All text getters pass their raw result through ExecuteOptions, which handles missing keys and
' HTML rendering. Changing the connection, table, key field, Name or Culture drops the cached
' command so that it is rebuilt with the new names.
Imports Microsoft.VisualBasic
Imports Nova.Utility
Imports System.Data
Imports System.Data.SqlClient

Namespace Language
	<Nova.Utility.CodeDescription(2004, 9, 14, "torbevia", "Container für eine Sprachquelle")> _
	<Obsolete("Es ist die Nova.Web.Language.V2 zu verwenden.")> _
	Public Class DataBased
		Implements IResource

		Private mstrName As String
		Private mstrColumnName As String
		Private mCulture As Globalization.CultureInfo
		Private mFactory As DataFactory

		Private mcmdLanguage As IDbCommand

		Private mlngLCID As Long
		Private mstrTableName As String = "SprachCodes"
		Private mstrPrimaryField As String = "SprachCode"

		Private mbRender2HTML As Boolean = False
		Private mbAutoAddMissingSPC As Boolean = False

		Public Overridable Property Connection() As IDbConnection
			Get
				Return mFactory.Connection
			End Get
			Set(ByVal Value As IDbConnection)
				mFactory = New DataFactory(Value)
				mcmdLanguage = Nothing
			End Set
		End Property

		Public ReadOnly Property Factory() As Nova.Utility.DataFactory
			Get
				Return mFactory
			End Get
		End Property

		Public Property Render2Html() As Boolean
			Get
				Return mbRender2HTML
			End Get
			Set(ByVal Value As Boolean)
				mbRender2HTML = Value
			End Set
		End Property

		Public Property AutoAddMissingSPC() As Boolean
			Get
				Return mbAutoAddMissingSPC
			End Get
			Set(ByVal Value As Boolean)
				mbAutoAddMissingSPC = Value
			End Set
		End Property

		Public Overridable ReadOnly Property Command() As System.Data.IDbCommand
			Get
				If mcmdLanguage Is Nothing Then
					' With the defaults and Name "DE" this reads SELECT [DE] FROM SprachCodes
					' WHERE SprachCode=@SPC; only the language column is bracketed, unlike in
					' Exists.
					Dim strSQL As String = "SELECT [" & mstrColumnName & "] FROM " & mstrTableName & " WHERE " & mstrPrimaryField & "=@SPC"
					mcmdLanguage = mFactory.GetCommand(strSQL)

					Dim dbSPC As IDbDataParameter = mcmdLanguage.CreateParameter
					dbSPC.ParameterName = "@SPC"
					dbSPC.DbType = DbType.String
					dbSPC.Direction = ParameterDirection.Input
					mcmdLanguage.Parameters.Add(dbSPC)
				End If

				Return mcmdLanguage
			End Get
		End Property

		Public Overridable Property PrimaryKey() As String
			Get
				Return mstrPrimaryField
			End Get
			Set(ByVal Value As String)
				mstrPrimaryField = Value
				mcmdLanguage = Nothing
			End Set
		End Property

		Public Overridable Property TableName() As String
			Get
				Return mstrTableName
			End Get
			Set(ByVal Value As String)
				mstrTableName = Value
				mcmdLanguage = Nothing
			End Set
		End Property

		Default Public Overloads Property Text(ByVal pstrTextName As String, ByVal pbReturnBlankIfMissing As Boolean) As String
			Get
				' Unlike the other overloads, a Nothing or empty key returns "" here before any
				' query runs.
				If pstrTextName Is Nothing OrElse pstrTextName.Length = 0 Then Return ""

				Return ExecuteOptions(pstrTextName, InnerTextCall(pstrTextName), pbReturnBlankIfMissing)
			End Get
			Set(ByVal Value As String)
				InnerTextCall(pstrTextName) = Value
			End Set
		End Property

		Default Public Overloads Property Text(ByVal pstrTextName As String, ByVal pstrDefaultText As String) As String
			Get
				' For a new key the default is written before ExecuteOptions checks for the key,
				' and an empty default is inserted as given. A Nothing default writes nothing and,
				' if the key is still missing, yields " ".
				If Exists(pstrTextName) Then
					Return Me.Text(pstrTextName)
				Else
					InnerTextCall(pstrTextName) = pstrDefaultText
					Return ExecuteOptions(pstrTextName, pstrDefaultText, True)
				End If
			End Get
			Set(ByVal Value As String)
				InnerTextCall(pstrTextName) = Value
			End Set
		End Property

		Public Overloads Overridable ReadOnly Property Exists(ByVal pstrTextName As String) As Boolean Implements IResource.Exists
			Get
				Dim cmdExist As Data.IDbCommand
				Try
					Dim strSQL As String = ("SELECT Count(*) FROM [" & mstrTableName & "] WHERE [" & mstrPrimaryField & "]=@MySpc")
					cmdExist = mFactory.GetCommand(strSQL, "@MySpc", pstrTextName)
					Return Tools.N2Bool(cmdExist.ExecuteScalar)
				Catch myException As Exception
					Throw
				Finally
					DataFactory.Dispose(cmdExist)
				End Try
			End Get
		End Property

		Default Public Overloads Property Text(ByVal pstrTextName As String) As String
			Get
				Return ExecuteOptions(pstrTextName, InnerTextCall(pstrTextName), True)
			End Get
			Set(ByVal Value As String)
				InnerTextCall(pstrTextName) = Value
			End Set
		End Property

		Public Property Culture() As Globalization.CultureInfo Implements IResource.Culture
			Get
				Return mCulture
			End Get
			Set(ByVal Value As Globalization.CultureInfo)
				' Sets the name directly, not through Name, and resets the column name and the
				' cached command to match it.
				mCulture = Value
				mstrName = mCulture.Name
				mstrColumnName = mstrName.Replace("-", "_")
				mcmdLanguage = Nothing
			End Set
		End Property

#Region "Additional Properties"
		Private mbLogAddNew As Boolean

		Public Property LogAddNew() As Boolean
			Get
				Return mbLogAddNew
			End Get
			Set(ByVal Value As Boolean)
				mbLogAddNew = Value
			End Set
		End Property
#End Region

		Public Overridable Property Name() As String Implements IResource.Name
			Get
				Return mstrName
			End Get
			Set(ByVal Value As String)
				If mstrName <> Value Then
					mstrName = Value
					mstrColumnName = mstrName.Replace("-", "_")
					mcmdLanguage = Nothing

					' The name is kept as given even when a culture is found. "IV" in any casing,
					' and any name matching no culture, both give the invariant culture; for
					' example "xx" keeps the column "xx".
					If Value.ToUpper = "IV" Then
						mCulture = System.Globalization.CultureInfo.InvariantCulture
					Else
						' Case-insensitive scan over all cultures; the first match wins, and Exit
						' Property skips the invariant fallback below.
						For Each cultTmp As Globalization.CultureInfo In Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.AllCultures)
							If cultTmp.Name.ToUpper.Equals(mstrName.ToUpper) Then
								mCulture = cultTmp
								Exit Property
							End If
						Next
						mCulture = System.Globalization.CultureInfo.InvariantCulture
					End If
				End If
			End Set
		End Property

		Public Sub New()
			' Goes through the Name setter, so a new instance starts with column "DE" and the
			' culture whose name matches "DE".
			Me.Name = "DE"
		End Sub

		Public Sub Activate()
			Threading.Thread.CurrentThread.CurrentUICulture = mCulture
			' The UI culture follows Name, but the formatting culture is always the specific
			' German culture, whatever language is active.
			Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("DE")
		End Sub

		Protected Overridable Property InnerTextCall(ByVal pstrTextName As String) As String
			Get
				If pstrTextName.Length = 0 Then Return ""

				CType(Me.Command.Parameters.Item("@SPC"), IDataParameter).Value = pstrTextName

				Return Tools.N2Str(Me.Command.ExecuteScalar)
			End Get
			Set(ByVal Value As String)
				' A Nothing value is ignored entirely, so assigning Nothing neither clears nor
				' deletes the text.
				If Not (Value Is Nothing) Then
					Dim strSQL As String
					Dim cmdText As IDbCommand

					Try
						' Each write costs an extra COUNT query to choose between UPDATE and
						' INSERT.
						If Me.Exists(pstrTextName) Then
							strSQL = "UPDATE " & mstrTableName & " SET [" & mstrColumnName & "] = @NewText WHERE [" & mstrPrimaryField & "]=@MySpc"
							cmdText = mFactory.GetCommand(strSQL)

							DataFactory.AddParameter(cmdText, "@MySpc", pstrTextName)

							' Only the UPDATE path turns an empty string into NULL; the INSERT
							' path below stores the value as it is.
							If Value.Length = 0 Then
								DataFactory.AddParameter(cmdText, "@NewText", DBNull.Value)
							Else
								DataFactory.AddParameter(cmdText, "@NewText", Value)
							End If
						Else
							If mbLogAddNew Then
								strSQL = "INSERT INTO " & mstrTableName & " ([" & mstrPrimaryField & "], [" & mstrColumnName & "], [CREATEDATE]) VALUES (@MySpc, @NewText, @Zeitpunkt)"
							Else
								strSQL = "INSERT INTO " & mstrTableName & " ([" & mstrPrimaryField & "], [" & mstrColumnName & "]) VALUES (@MySpc, @NewText)"
							End If
							cmdText = mFactory.GetCommand(strSQL)

							DataFactory.AddParameter(cmdText, "@MySpc", pstrTextName)
							DataFactory.AddParameter(cmdText, "@NewText", Value)
							' The CREATEDATE column is filled only when LogAddNew is set, using
							' the local time of the call.
							If mbLogAddNew Then DataFactory.AddParameter(cmdText, "@Zeitpunkt", Now)
						End If

						cmdText.ExecuteNonQuery()
					Catch oEx As SqlException
						' Adds the key and the value to the message; the new exception carries
						' only that message, not the original SqlException.
						Throw New Exception(oEx.Message & " => SprachCode: <" & pstrTextName & "> value: <" & Value & ">")
					Catch myException As Exception
						Throw
					Finally
						If Not (cmdText Is Nothing) Then DataFactory.Dispose(cmdText)
					End Try
				End If
			End Set
		End Property

		Protected Function ExecuteOptions(ByVal pstrTextName As String, ByVal pstrText As String, ByVal pbReturnBlankIfMissing As Boolean) As String
			Dim strText As String = pstrText
			If strText Is Nothing OrElse strText.Length = 0 Then
				' An empty or NULL column on an existing key returns "" with no marker, no
				' rendering and no blank substitute.
				If Me.Exists(pstrTextName) Then Return ""
				strText = "#" & pstrTextName
				' Writes the "#key" marker through the single-key Text setter, which runs
				' InnerTextCall and so may insert the row.
				If Me.AutoAddMissingSPC Then
					Me.Text(pstrTextName) = strText
				End If
				' For a missing key "btnSave" the result is " " when the flag is set and
				' "#btnSave" otherwise; the marker is never HTML-rendered.
				If pbReturnBlankIfMissing Then
					Return " "
				End If
			Else
				If mbRender2HTML Then
					strText = Tools.Text2HTML(strText)
				End If
			End If

			Return strText
		End Function
	End Class
End Namespace
