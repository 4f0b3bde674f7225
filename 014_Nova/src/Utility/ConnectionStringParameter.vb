Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Web




Imports System.Drawing.Imaging
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Drawing.Design

Namespace Utility
  ''' <summary>
  ''' Represents a list of keywords that may represent an identical value in the ConnectionString-Object
  ''' </summary>
  ''' <remarks>
  ''' The purpose of this object is to encapsulate alternating keywords for the same parameter
  ''' </remarks>
  Public Class ConnectionStringParameter

    '-----------------------------------------------------------------------------------------------------------------
    'Member-Variables
    '-----------------------------------------------------------------------------------------------------------------
    Private mlistParameterKeys As IEnumerable(Of String)

    '-----------------------------------------------------------------------------------------------------------------
    'Konstruktor
    '-----------------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal plistParameterKeys As IEnumerable(Of String))

      ' The keys are kept in the given order. The first one is the name written when a connection
      ' string contains none of them.
      mlistParameterKeys = plistParameterKeys
      ' An empty list is rejected just like Nothing, so every parameter has at least one key to
      ' write.
      If ParameterKeys Is Nothing OrElse ParameterKeys.Count = 0 Then
        Throw New ArgumentNullException("plistParameterKeys", "No parameter keys were defined.")
      End If

    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    'Eigenschaften
    '-----------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property ParameterKeys() As IEnumerable(Of String)
      Get
        Return mlistParameterKeys
      End Get
    End Property

    '-----------------------------------------------------------------------------------------------------------------
    'Indexer
    '-----------------------------------------------------------------------------------------------------------------
    Default Public Property [Value](ByVal pConnectionString As NameValueCollection) As String
      Get
        Return GetValue(pConnectionString)
      End Get
      Set(ByVal pstrValue As String)
        SetValue(pConnectionString, pstrValue)
      End Set
    End Property

    '-----------------------------------------------------------------------------------------------------------------
    'Gets the value in the ConnectionString which is represented by its parameter name
    '-----------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the value in the ConnectionString which is represented by its parameter name
    ''' </summary>
    ''' <param name="pConnectionString">The ConnectionString in which the parameter should be looked for</param>
    Private Function GetValue(ByVal pConnectionString As NameValueCollection) As String
      ' Reading from Nothing gives Nothing, while SetValue throws for the same input.
      If pConnectionString Is Nothing Then Return Nothing

      Dim strKeyFound As String = GetFirstContainedKeyInConnectionString(pConnectionString)
      If String.IsNullOrEmpty(strKeyFound) Then Return Nothing

      Dim strValue As String = pConnectionString.Item(strKeyFound)
      ' An absent key and an empty value such as "pwd=" both give Nothing, so callers cannot tell
      ' them apart.
      If String.IsNullOrEmpty(strValue) Then Return Nothing

      'normalize value-placeholders
      If strValue.Length > 1 Then
        ' One pair of enclosing single quotes is removed: 'my;pass' becomes my;pass, and ''
        ' becomes an empty string rather than Nothing. A lone ' is shorter than two characters and
        ' stays as it is.
        If strValue.StartsWith("'", StringComparison.CurrentCultureIgnoreCase) AndAlso strValue.EndsWith("'", StringComparison.CurrentCultureIgnoreCase) Then
          strValue = strValue.Remove(0, 1)
          strValue = strValue.Remove(strValue.Length - 1, 1)
        End If
      End If

      Return strValue
    End Function

    '-----------------------------------------------------------------------------------------------------------------
    'Sets the value in the ConnectionString, represented by its parameter name
    '-----------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Sets the value in the ConnectionString, represented by its parameter name
    ''' </summary>
    ''' <param name="pConnectionString">The ConnectionString, which should be modified</param>
    ''' <param name="pstrValue">The value to be set</param>
    ''' <remarks>
    ''' This routine will only set a value, which is already found in the ConnectionString, or define a new one,
    ''' if none of the parameters from ParameterKeys is found.
    ''' </remarks>
    Private Sub SetValue(ByVal pConnectionString As NameValueCollection, ByVal pstrValue As String)

      If pConnectionString Is Nothing Then Throw New ArgumentNullException("pConnectionString")

      Dim strKeyFound As String = GetFirstContainedKeyInConnectionString(pConnectionString)
      ' With no alias present, the first key is added, e.g. "uid" for the user ID.
      If String.IsNullOrEmpty(strKeyFound) Then strKeyFound = ParameterKeys.First()

      ' Only the first matching key is changed. If a string holds two aliases, e.g. server and
      ' Data Source, the other keeps its old value.
      pConnectionString.Item(strKeyFound) = pstrValue

    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    'Gets the first key in the ConnectionString which is represensted by this object
    '-----------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the first key in the ConnectionString which is represensted by this object
    ''' </summary>
    Private Function GetFirstContainedKeyInConnectionString(ByVal pConnectionString As NameValueCollection) As String
      ' The match follows the key order of the connection string, not the alias order, and ignores
      ' case. Nothing is returned when no alias is present.
      Return pConnectionString.AllKeys.FirstOrDefault(Function(connectionKey As String) ParameterKeys.Any(Function(parameterKey As String) parameterKey.Equals(connectionKey, StringComparison.CurrentCultureIgnoreCase)))
    End Function

  End Class

End Namespace
