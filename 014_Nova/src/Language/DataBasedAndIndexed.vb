Imports System.Collections
Imports Microsoft.VisualBasic
Imports Nova.Utility

Namespace Language
	''' <summary>
	''' Loads the whole language column once into a Hashtable keyed by lower-cased text name, so
	''' Exists and reads need no query per text. Writes go to the database and then to the table.
	''' </summary>
	<Nova.Utility.CodeDescription(2006, 11, 28, "torbevia", "Container für eine Sprachquelle (arbeitet mit Hashtable) Vorteil: Cache-fähig")> _
	<Obsolete("Es ist die Nova.Web.Language.V2 zu verwenden.")> _
	Public Class DataBasedAndIndexed
		Inherits Nova.Language.DataBased

		Public Sub New()
			MyBase.New()
			MyBase.Name = "DE"
		End Sub

		Private mLanguageHashTable As Hashtable
		Private mstrLanguageHashTableName As String

		Default Public Overloads Overrides ReadOnly Property Exists(ByVal pstrTextName As String) As Boolean
			Get
				' Case-insensitive, because keys are lower-cased both in the query and here.
				Return Me.LanguageHashTable.ContainsKey(pstrTextName.ToLower)
			End Get
		End Property


		Protected Overrides Property InnerTextCall(ByVal pstrTextName As String) As String
			Get
				If pstrTextName Is Nothing Then Return ""
				If pstrTextName.Length = 0 Then Return ""

				' A missing key yields Nothing, which ExecuteOptions treats as an empty text.
				Return CStr(Me.LanguageHashTable(pstrTextName.ToLower))
			End Get
			Set(ByVal Value As String)
				' The database is written first, so the cache only changes if that succeeds.
				' Nothing leaves the row unchanged but removes the cached entry.
				MyBase.InnerTextCall(pstrTextName) = Value

				If Me.LanguageHashTable.Contains(pstrTextName.ToLower) Then
					If Value Is Nothing Then
						Me.LanguageHashTable.Remove(pstrTextName.ToLower)
					Else
						Me.LanguageHashTable(pstrTextName.ToLower) = Value
					End If
				Else
					If Not Value Is Nothing Then Me.LanguageHashTable.Add(pstrTextName.ToLower, Value)
				End If
			End Set
		End Property

		Public Property LanguageHashTable() As Hashtable
			Get
				' Loaded on first use and kept until Nothing is assigned or Name changes. LOWER is
				' used for SQL Server, LCASE otherwise. The column is Name as given, without the "_"
				' replacement the base class applies.
				If mLanguageHashTable Is Nothing OrElse mstrLanguageHashTableName <> MyBase.Name Then

					Dim strSQL As String
					If Me.Factory.IsSqlServer Then
						strSQL = "SELECT LOWER([" & MyBase.PrimaryKey & "]), [" & MyBase.Name & "] FROM " & MyBase.TableName
					Else
						strSQL = "SELECT LCASE([" & MyBase.PrimaryKey & "]), [" & MyBase.Name & "] FROM " & MyBase.TableName
					End If
					mLanguageHashTable = Me.Factory.Executer(strSQL).ExecuteHashTable(Nothing, False)
					mstrLanguageHashTableName = MyBase.Name

				End If

				Return mLanguageHashTable
			End Get
			Set(ByVal Value As Hashtable)
				mLanguageHashTable = Value
				mstrLanguageHashTableName = MyBase.Name
			End Set
		End Property

		''' <summary>
		''' For example "SprachCodes_DE".
		''' </summary>
		Public ReadOnly Property UniqueName() As String
			Get
				Return MyBase.TableName & "_" & Me.Name
			End Get
		End Property
	End Class

	''' <summary>
	''' Translates the display column of a query result through a language resource and caches the
	''' result.
	''' </summary>
	<Obsolete("Es ist die Nova.Web.Language.V2 zu verwenden.")> _
	Public Class IndexList
		Dim mLanText As Nova.Language.DataBased
		Dim mbIstBerechnet As Boolean
		Dim mstrSortfield As String
		Dim mstrDataFieldName As String
		Dim mstrDataFieldToDisplay As String
		Dim mstrSQL As String
		Dim mDFDataBase As Utility.DataFactory
		Dim mdtListe As Data.DataTable

		Public Sub New(ByRef pDFDatabase As Utility.DataFactory, ByRef pstrSQL As String, ByRef pLanguage As Nova.Language.DataBased, ByRef pstrDataFieldName As String, ByRef pstrDataFieldToDisplay As String)
			mLanText = pLanguage
			mstrSortfield = pstrDataFieldToDisplay
			mDFDataBase = pDFDatabase
			mstrDataFieldName = pstrDataFieldName
			mstrDataFieldToDisplay = pstrDataFieldToDisplay
			mstrSQL = pstrSQL
		End Sub

		Public Function GetListDataTable() As Data.DataTable
			' Computed only on the first call; later changes to the display field or SQL do not
			' affect the cached table. Each display value is used as a text name, so missing names
			' come back as " ".
			If Not mbIstBerechnet Then
				Dim drRow As Data.DataRow

				mdtListe = mDFDataBase.GetDataTable(mstrSQL)

				For Each drRow In mdtListe.Rows
					drRow.Item(mstrDataFieldToDisplay) = Tools.Str2N(mLanText(Tools.N2Str(drRow.Item(mstrDataFieldToDisplay))))
				Next

				mdtListe.DefaultView.Sort = mstrSortfield
				mbIstBerechnet = True
			End If
			Return mdtListe
		End Function

		Public Property SortField() As String
			'DESCRIPTION: Setzt oder gibt das Sortierfeld zurück
			'INPUT: Muss ein Feld aus der Datentabelle sein oder von ihr abgeleitet sein.
			'OUTPUT: Feldname
			'RETVAL: Feldname
			Get
				Return mstrSortfield
			End Get
			Set(ByVal Value As String)
				' Before the first load the field is only stored, and it is applied when the table
				' is built.
				If mbIstBerechnet Then
					If mstrSortfield <> Value Then
						mdtListe.DefaultView.Sort = Value
					End If
				End If
				mstrSortfield = Value
			End Set
		End Property

		Public Property DataFieldName() As String
			'DESCRIPTION: Setzt oder gibt das Feld zurück, welche den Inhalt definiert
			'INPUT: Muss ein Feld aus der Datentabelle sein oder von ihr abgeleitet sein.
			'OUTPUT: Feldname
			'RETVAL: Feldname
			Get
				Return mstrDataFieldName
			End Get
			Set(ByVal Value As String)
				mstrDataFieldName = Value
			End Set
		End Property

		Public Property DataFieldNameToDisplay() As String
			'DESCRIPTION: Setzt oder gibt das Feld zurück, welche die Anzeigebezeichnung definiert
			'INPUT: Muss ein Feld aus der Datentabelle sein oder von ihr abgeleitet sein.
			'OUTPUT: Feldname
			'RETVAL: Feldname
			Get
				Return mstrDataFieldToDisplay
			End Get
			Set(ByVal Value As String)
				mstrDataFieldToDisplay = Value
			End Set
		End Property
	End Class
End Namespace
