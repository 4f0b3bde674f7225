' Holds the settings for a database update run and converts them to and from a command-line style
' string of NAME=VALUE pairs. FromString tokenizes the text with GetCommandLineArgsFromString and
' maps known names onto properties, with PARAMETER split further by String2Dictionary into
' key:value pairs. ToString takes the opposite path, turning Parameter back into key:value text
' and writing every non-Nothing property as NAME='value'.
Imports System.Globalization

Namespace DBUpdate
Public Class Context

#Region "Member"

  Private mstrAssembly As String
  Private mstrType As String

  Private mstrServername As String
  Private mstrCatalog As String
  Private mstrDatabasename As String
  Private mstrDatabaseMDA As String

  ''' <summary>
  ''' Starts empty; its only other source is String2Dictionary, which always returns an instance, so
  ''' Parameter is never Nothing.
  ''' </summary>
  Private mParameter As New Dictionary(Of String, String)

#End Region ' Member

#Region "Code"

  Public Shared Function FromString(ByVal pstrContext As String) As Context
    Dim pContext As New Context

    For Each _
          pItem As DictionaryEntry In _
              GetCommandLineArgsFromString(pstrContext)

      ' Names match case-insensitively through upper-casing with culture 1031; unknown names are
      ' ignored.
      Select Case pItem.Key.ToString.ToUpper(New CultureInfo(1031))
        Case "ASSEMBLY"
          pContext.Assembly = pItem.Value.ToString

        Case "TYPE"
          pContext.Type = pItem.Value.ToString

        Case "SERVERNAME"
          pContext.Servername = pItem.Value.ToString

        Case "CATALOG"
          pContext.Catalog = pItem.Value.ToString

        Case "DATABASENAME"
          pContext.Databasename = pItem.Value.ToString

        Case "DATABASEMDA"
          pContext.DatabaseMDA = pItem.Value.ToString

        Case "PARAMETER"
          ' Example: PARAMETER='Mode:Full;Log:1' gives entries Mode=Full and Log=1.
          pContext.Parameter = String2Dictionary(pItem.Value.ToString)

				Case "CONNECTIONSTRING"
					pContext.ConnectionString = pItem.Value.ToString

				Case "PROVIDERNAME"
					pContext.ProviderName = pItem.Value.ToString

      End Select

    Next

    Return pContext
  End Function

  ''' <summary> Extracts command line arguments from a string. </summary>
  ''' <param name="pstrArgs"> A string containing the command line arguments. </param>
  ''' <remarks> Command line arguments have to be in the form PARAMETER=VALUE. </remarks>
  ''' <returns> A Hashtable containing the command line arguments, using argument names as keys. </returns>
  Private Shared Function GetCommandLineArgsFromString(ByVal pstrArgs As String) As Hashtable
    Dim responseTable As New Hashtable()
    Dim bQuoteOpen As Boolean
    Dim bSingleQuoteOpen As Boolean
    Dim bDoubleQuoteOpen As Boolean

    Dim pChar As Char
    Dim pstrArgName As String = ""
    Dim pstrArgValue As String = ""

    ' The appended space is a final separator, so the last pair is stored by the space branch.
    pstrArgs = pstrArgs + " "

    For Each pChar In pstrArgs
      ' Trace of ASSEMBLY='a b' TYPE=x: letters build the name, the unquoted = switches to value
      ' mode, the quote keeps the inner space, the closing quote ends quoting, and the next space
      ' stores ASSEMBLY=a b before TYPE=x follows.
      Select Case pChar.ToString
        Case "'"
          ' Not binds tighter than And, so a quote only toggles in value mode; quote characters
          ' are never copied into the value.
          bSingleQuoteOpen = Not bSingleQuoteOpen And bQuoteOpen
        Case """"
          bDoubleQuoteOpen = Not bDoubleQuoteOpen And bQuoteOpen
        Case "="
          If bSingleQuoteOpen Or bDoubleQuoteOpen Then
            pstrArgValue += pChar.ToString
          Else
            bQuoteOpen = Not bQuoteOpen
					End If
        Case " "
          If bSingleQuoteOpen Or bDoubleQuoteOpen Then
            pstrArgValue += pChar.ToString
          Else
            ' A name with an empty value is dropped; a repeated name makes Hashtable.Add throw.
            If pstrArgValue.Length > 0 Then
              responseTable.Add(pstrArgName, pstrArgValue)
						End If
            pstrArgName = ""
            pstrArgValue = ""
            bQuoteOpen = False
            bSingleQuoteOpen = False
            bDoubleQuoteOpen = False
          End If
        Case Else
          If bQuoteOpen Then
            pstrArgValue += pChar.ToString
          Else
            pstrArgName += pChar.ToString
					End If
			End Select
		Next

    Return responseTable
  End Function

  Private Shared Function GetStringFromCommandLineArgs(ByVal pArgs As Hashtable) As String
    Dim pstrReturn As String = ""

    For Each _
          pItem As DictionaryEntry In _
              pArgs

      ' Nothing values are skipped, so unset properties and an empty Parameter, for which
      ' Dictionary2String returns Nothing, are left out.
      If Not pItem.Value Is Nothing Then
        If pstrReturn.Length > 0 Then
          pstrReturn += " "
        End If

        ' Single quotes let spaces survive a round trip through FromString; the key is upper-cased
        ' with the current culture, and Hashtable order sets the sequence.
        pstrReturn += pItem.Key.ToString.ToUpper + "='" + pItem.Value.ToString + "'"
      End If

    Next

    Return pstrReturn
  End Function

  Private Shared Function String2Dictionary(ByVal pstrParameter As String) As Dictionary(Of String, String)
    Dim pList As New Dictionary(Of String, String)
    Dim pstrKey As String
    Dim pstrValue As String

    For Each _
          aItem As String _
              In _
              pstrParameter.Split(";".ToCharArray)

      ' Only the first two parts count, so A:1:2 stores key A with value 1; an item without a
      ' colon gets an empty value, an empty input yields one entry with empty key and value, and
      ' duplicate keys make Add throw.
      Dim aKeyValueList As String() = aItem.Split(":".ToCharArray)
      pstrKey = ""
      pstrValue = ""

      If aKeyValueList.Length > 0 Then
        pstrKey = aKeyValueList.GetValue(0).ToString
      End If

      If aKeyValueList.Length > 1 Then
        pstrValue = aKeyValueList.GetValue(1).ToString
      End If

      pList.Add(pstrKey, pstrValue)

      aKeyValueList = Nothing

    Next

    Return pList
  End Function

#End Region ' Code

#Region "Eigenschaften"

  Public Property Assembly() As String
    Get
      Return Me.mstrAssembly
    End Get
    Set(ByVal value As String)
      Me.mstrAssembly = value
    End Set
  End Property

  Public Property Type() As String
    Get
      Return Me.mstrType
    End Get
    Set(ByVal value As String)
      Me.mstrType = value
    End Set
  End Property

  Public Property Servername() As String
    Get
      Return Me.mstrServername
    End Get
    Set(ByVal value As String)
      Me.mstrServername = value
    End Set
  End Property

  Public Property Catalog() As String
    Get
      Return Me.mstrCatalog
    End Get
    Set(ByVal value As String)
      Me.mstrCatalog = value
    End Set
  End Property

  Public Property Databasename() As String
    Get
      Return Me.mstrDatabasename
    End Get
    Set(ByVal value As String)
      Me.mstrDatabasename = value
    End Set
  End Property

  Public Property DatabaseMDA() As String
    Get
      Return Me.mstrDatabaseMDA
    End Get
    Set(ByVal value As String)
      Me.mstrDatabaseMDA = value
    End Set
  End Property

  Public Property Parameter As Dictionary(Of String, String)
    Get
      Return Me.mParameter
    End Get
    Private Set(value As Dictionary(Of String, String))
      Me.mParameter = value
    End Set
  End Property

	Public Property ConnectionString As String

	Public Property ProviderName As String

#End Region ' Eigenschaften

#Region "Operations"

  Private Function Dictionary2String(ByVal pParameter As Dictionary(Of String, String)) As String
    Dim pstrResponse As String
    Dim pstrKey As String

    For Each pstrKey In pParameter.Keys
      ' pstrResponse starts as Nothing, so no separator precedes the first pair and an empty
      ' dictionary returns Nothing.
      If Not pstrResponse Is Nothing Then pstrResponse += ";"
      pstrResponse += pstrKey + ":" + pParameter(pstrKey).ToString
    Next

    Return pstrResponse
  End Function

  Public Overrides Function ToString() As String
    Return GetStringFromCommandLineArgs( _
        New Hashtable From {{"Assembly", Assembly}, _
                            {"Type", Type}, _
                            {"Catalog", Catalog}, _
                            {"Servername", Servername}, _
                            {"Databasename", Databasename}, _
                            {"DatabaseMDA", DatabaseMDA}, _
                            {"Parameter", Dictionary2String(Parameter)}, _
														{"ConnectionString", ConnectionString}, _
														{"ProviderName", ProviderName}
														})
	End Function

#End Region ' Operations

End Class
End Namespace
