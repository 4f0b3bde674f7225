' Reads a localised list of countries from a table that has one text column per language, and
' creates and fills that table through a nested update task. The CultureInfo overload of
' GetCountryList picks the column name, and the string overload builds and runs the query. It can
' then put a placeholder row first. The factory exists only after Connection has been assigned, so
' that must happen before any query. The nested task creates the table with Jet or SQL Server
' syntax and inserts one row per two-letter region code. It then fills the de and en columns from
' RegionInfo display names, each computed on a thread whose UI culture is set to that language.
Imports System.ComponentModel

Imports System.Globalization
Imports System.Threading

Namespace Utility
  Public Class CountryList
    Private mbShowInvisibleCountries As Boolean
    Private mbAddNotSpecifiedRow As Boolean
    Private mstrNotSpecifiedRow As String = "---"
    Private mstrTableName As String = "CountryList"
    ''' <summary>
    ''' Stays Nothing until the Connection setter runs, so reading Connection or calling
    ''' GetCountryList before that throws NullReferenceException.
    ''' </summary>
    Private mFactory As DataFactory

    Public Overridable Property Connection() As IDbConnection
      Get
        Return mFactory.Connection

      End Get
      Set(ByVal Value As IDbConnection)
        ' Each assignment replaces the factory with a new one that wraps the given connection.
        mFactory = New DataFactory(Value)

      End Set
    End Property

    Public Property ShowInvisibleCountries() As Boolean
      Get
        Return mbShowInvisibleCountries
      End Get
      Set(ByVal Value As Boolean)
        mbShowInvisibleCountries = Value
      End Set
    End Property

    Public Property AddNotSpecifiedRow() As Boolean
      Get
        Return mbAddNotSpecifiedRow
      End Get
      Set(ByVal Value As Boolean)
        mbAddNotSpecifiedRow = Value
      End Set
    End Property

    Public Property NotSpecifiedRow() As String
      Get
        Return mstrNotSpecifiedRow
      End Get
      Set(ByVal Value As String)
        mstrNotSpecifiedRow = Value
      End Set
    End Property

    Public Overridable Property TableName() As String
      Get
        Return mstrTableName
      End Get
      Set(ByVal Value As String)
        mstrTableName = Value
      End Set
    End Property

    Public Function GetCountryList() As DataTable
      Return GetCountryList(CultureInfo.CurrentUICulture)

    End Function

    ''' <summary>
    ''' Fallback order: use the culture name when mFactory.Exists confirms it for this table,
    ''' otherwise use a neutral culture's own name, otherwise use the parent's name. For "de-AT"
    ''' with no matching column, the culture is not neutral, so the query uses "de". A neutral "fr"
    ''' is used even if its column is missing.
    ''' </summary>
    Public Function GetCountryList(ByVal pLanguage As CultureInfo) As DataTable
      If mFactory.Exists(pLanguage.Name, mstrTableName) Then
        Return GetCountryList(pLanguage.Name)
      ElseIf pLanguage.IsNeutralCulture = True Then
        Return GetCountryList(pLanguage.Name)
      Else : Return GetCountryList(pLanguage.Parent.Name)

      End If

    End Function

    Public Function GetCountryList(ByVal pstrLanguageColumn As String) As DataTable
      ' Doubling "]" escapes it inside the bracketed identifier, so a column named a]b becomes
      ' [a]]b] in both the select list and the ORDER BY clause.
      Dim strColumn As String = Replace(pstrLanguageColumn, "]", "]]")
      Dim strSQL As String = "SELECT CountryListID, [" & strColumn & "] as Country FROM " & mstrTableName
      ' Rows whose Visible flag is 0 are left out unless ShowInvisibleCountries is True.
      If mbShowInvisibleCountries = False Then strSQL &= " WHERE Visible <> 0 "
      strSQL &= " ORDER BY [" & strColumn & "]"
      Dim dtblCountrylist As DataTable = mFactory.GetDataTable(strSQL)

      ' The placeholder is inserted at index 0, so it comes first regardless of the ORDER BY.
      ' AcceptChanges then marks it unchanged, so an adapter update would not treat it as a new
      ' row. Its ID "-1" is converted to the column's type when assigned.
      If mbAddNotSpecifiedRow Then
        Dim drowNotSpecified As DataRow = dtblCountrylist.NewRow
        dtblCountrylist.Rows.InsertAt(drowNotSpecified, 0)
        drowNotSpecified.Item("CountryListID") = "-1"
        drowNotSpecified.Item("Country") = mstrNotSpecifiedRow
        dtblCountrylist.AcceptChanges()
      End If

      Return dtblCountrylist

    End Function


    Public Class CreateCountryList
      Inherits DBUpdate.BaseTask

      Public Sub New()
        MyBase.New("COUNTRYLIST", 1.0, "Erzeugt die Tabelle CountryList")

      End Sub

      ''' <summary>
      ''' First collects the distinct region codes of all specific cultures. It then keeps only the
      ''' codes from which a RegionInfo can be built again, skipping those that throw
      ''' ArgumentException, and sorts the result alphabetically.
      ''' </summary>
      Private Function GetCountries() As ArrayList
        Dim objInstalledCultures As ArrayList = New ArrayList
        Dim objCountries As New ArrayList
        Dim objCulture As CultureInfo
        Dim objCountry As RegionInfo
        For Each objCulture In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
          objCountry = New RegionInfo(objCulture.Name)
          If objInstalledCultures.Contains(objCountry.TwoLetterISORegionName) = False Then
            objInstalledCultures.Add(objCountry.TwoLetterISORegionName)

          End If

        Next

        Dim strTwoLetterISORegionName As String
        For Each strTwoLetterISORegionName In objInstalledCultures
          Try
            objCountry = New RegionInfo(strTwoLetterISORegionName)
            objCountries.Add(strTwoLetterISORegionName)

          Catch exArg As ArgumentException
          Catch ex As Exception
            Throw

          End Try

        Next

        objCountries.Sort()

        Return objCountries

      End Function


      Private Sub TranslateDE()
        ' Translate runs on its own thread so that setting CurrentUICulture there leaves the
        ' caller's culture unchanged. Join blocks until the column has been written back.
        Dim objThread As New Thread(AddressOf ThreadDE)
        objThread.Start()
        objThread.Join()
        objThread.Abort()

      End Sub

      Private Sub ThreadDE()
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("de")
        Translate("de")

      End Sub

      Private Sub TranslateEN()
        Dim objThread As New Thread(AddressOf ThreadEN)
        objThread.Start()
        objThread.Join()
        objThread.Abort()

      End Sub

      Private Sub ThreadEN()
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
        Translate("en")

      End Sub

      Private Sub Translate(ByVal pstrLanguage As String)
        ' Selects only the key and one language column, and the same statement is passed to Update
        ' at the end of this method to write the changed rows back.
        Dim strSQL As String = "SELECT CountryListID, [" & pstrLanguage & "] FROM CountryList"
        Dim dtblCountryList As DataTable = DataFactory.GetDataTable(strSQL)
        Dim drowCountry As DataRow
        Dim objRegion As RegionInfo
        For Each drowCountry In dtblCountryList.Rows
          ' CountryListID holds the two-letter region code, which is enough to construct the
          ' RegionInfo.
          objRegion = New RegionInfo(drowCountry.Item("CountrylistID").ToString)
          drowCountry.Item(pstrLanguage) = objRegion.DisplayName()

        Next

        DataFactory.Update(strSQL, dtblCountryList)

      End Sub


      '-----------------------------------------------------------------------------------------------------------------
      'Ersellt die benötigten Tabellen
      '-----------------------------------------------------------------------------------------------------------------
      Public Overrides Sub Update()
        '-----------------------------------------------------------------------------------------------------------------
        'CountryList erzeugen
        '-----------------------------------------------------------------------------------------------------------------
        Dim strSQL As String

        ' Jet has no ADD CONSTRAINT form here, so the primary key is created as a unique index
        ' marked WITH PRIMARY. The SQL Server branch creates the table and its clustered key in
        ' one batch.
        If DataFactory.IsJet Then
          strSQL = "Create Table CountryList " & _
            " ([CountryListID] Text(2) Not Null, [Visible] bit, [en] Text(100) NOT NULL, [de] Text(100) NOT NULL)"
          DataFactory.Executer(strSQL).NonQuery()

          strSQL = "CREATE UNIQUE INDEX PrimaryKey ON CountryList (CountryListID) WITH PRIMARY"
          DataFactory.Executer(strSQL).NonQuery()

        Else
          strSQL = "CREATE TABLE dbo.CountryList " & _
            vbTab & "(" & _
            vbTab & "CountryListID nvarchar(2) NOT NULL, " & _
            vbTab & "Visible bit NOT NULL, " & _
            vbTab & "en nvarchar(100) NOT NULL, " & _
            vbTab & "de nvarchar(100) NOT NULL " & _
            vbTab & ")  ON [PRIMARY] " & _
            "; ALTER TABLE dbo.CountryList ADD CONSTRAINT " & _
            vbTab & "PK_CountryList PRIMARY KEY CLUSTERED " & _
            vbTab & "( " & _
            vbTab & "CountryListID " & _
            vbTab & ") ON [PRIMARY]"
          DataFactory.Executer(strSQL).NonQuery()

        End If

        '-----------------------------------------------------------------------------------------------------------------
        'CountryList füllen
        '-----------------------------------------------------------------------------------------------------------------
        strSQL = "SELECT * FROM CountryList"
        Dim dtblCountryList As DataTable = DataFactory.GetDataTable(strSQL)
        Dim drowNewCountry As DataRow
        Dim strTwoLetterCountryCode As String
        For Each strTwoLetterCountryCode In GetCountries()
          ' Codes longer than two characters would not fit the two-character CountryListID column,
          ' so they are skipped.
          If strTwoLetterCountryCode.Length <= 2 Then
            drowNewCountry = dtblCountryList.NewRow
            dtblCountryList.Rows.Add(drowNewCountry)
            drowNewCountry.Item("CountryListID") = strTwoLetterCountryCode
            drowNewCountry.Item("visible") = True
            ' Empty strings satisfy the NOT NULL constraint until TranslateDE and TranslateEN
            ' replace them.
            drowNewCountry.Item("de") = ""
            drowNewCountry.Item("en") = ""

          End If

        Next

        DataFactory.Update(strSQL, dtblCountryList)

        ' Must follow the Update above, because Translate reads the rows back from the database,
        ' not from this DataTable.
        TranslateDE()
        TranslateEN()

      End Sub

    End Class

  End Class

End Namespace
