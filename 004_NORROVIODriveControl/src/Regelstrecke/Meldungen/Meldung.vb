' Wraps a message record fetched by code from the message repository, together with named
' parameters that are substituted into its localized text. The constructor throws
' MeldungFehltException when no record exists for the code. GetMeldungsText reads the text for the
' record's language code and replaces each parameter key with its formatted value. By default,
' numbers go through the shared number formatter and anything else through ToString.
Imports NLog
Imports Nova.Tools
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.ZahlenFormate
Imports Nova.Web.Language.V2

Namespace Regelstrecke.Meldungen
Public Class Meldung
#Region "Loggers"
    Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger
#End Region

#Region "Variablen"

    Private ReadOnly _parameter As List(Of KeyValuePair(Of String, Object))
    Private ReadOnly _meldung As NORROVIO.DriveControl.Entities.Meldung

#End Region

#Region "statische Methoden"

    Private Shared Function ParameterFormatieren(ByVal parameter As Object) As String
        If parameter Is Nothing Then Return String.Empty

        Try
            Dim value As Double
            Try
                value = Convert.ToDouble(parameter)
            Catch
                Return parameter.ToString()
            End Try
            Return ZahlenformatManager.Instance.GetZahlFormatiert(value)
        Catch ex As Exception
            Logger.Error(ex)
            Return parameter.ToString()
        End Try
    End Function

#End Region


#Region "Constructors"

    Public Sub New(ByVal meldungscode As String)
        Me.New(meldungscode, Nothing)
    End Sub

    Public Sub New(ByVal meldungscode As String, ByVal parameterKey As String, ByVal parameterValue As Object)
        Me.New(meldungscode, New Dictionary(Of String, Object) From {{parameterKey, parameterValue}})
    End Sub

    ''' <summary>
    ''' The parameter entries are copied into a new list, so later changes to the caller's
    ''' dictionary do not reach this message.
    ''' </summary>
    Public Sub New(ByVal meldungscode As String, ByVal parameter As IDictionary(Of String, Object))
        _meldung = Repositories.Repositories.Current.MeldungenRepository.GetMeldung(meldungscode)
        If parameter Is Nothing Then
            _parameter = New List(Of KeyValuePair(Of String, Object))
        Else
            _parameter = New List(Of KeyValuePair(Of String, Object))(parameter)
        End If

        If _meldung Is Nothing Then
            Throw New MeldungFehltException(meldungscode)
        End If

    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Typ As Meldungsytyp
        Get
            Return _meldung.Meldungstyp
        End Get
    End Property

    Public ReadOnly Property Seite As Integer
        Get
            Return _meldung.Seite
        End Get
    End Property

    Public ReadOnly Property Meldungscode As String
        Get
            Return _meldung.Meldungscode
        End Get
    End Property

    ''' <summary>
    ''' Returns the internal list itself, so entries added here appear in later texts.
    ''' </summary>
    Public ReadOnly Property Parameter As List(Of KeyValuePair(Of String, Object))
        Get
            Return _parameter
        End Get
    End Property
#End Region

#Region "Public Methods"
    Public Function GetMeldungsText(ByVal language As Nova.Web.Language.V2.Language) As String
        Return GetMeldungsText(language, AddressOf ParameterFormatieren)
    End Function
    Public Function GetMeldungsText(ByVal language As Nova.Web.Language.V2.Language, ByVal parameterFormatierungsRegel As Func(Of Object, String)) As String
        Dim mainText As String = language.Text(_meldung.LanguageCodeMeldung)
        Return GetTextInklParameter(mainText, parameterFormatierungsRegel)
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Each key is replaced literally and at every occurrence, in list order. Keys must therefore
    ''' match the placeholder text exactly, and a later key can also hit text inserted by an earlier
    ''' value. An empty key makes String.Replace throw ArgumentException.
    ''' </summary>
    Private Function GetTextInklParameter(ByVal mainText As String, ByVal formatierungsRegel As Func(Of Object, String)) As String
        For Each kvp In _parameter
            Dim key = kvp.Key
            Dim value = formatierungsRegel.Invoke(kvp.Value)
            mainText = mainText.Replace(key, value)
        Next
        Return mainText
    End Function

#End Region
End Class

#Region "Exceptions"

''' <summary>
''' Carries the missing code in its message.
''' </summary>
Public Class MeldungFehltException
    Inherits Exception

    Public Sub New(ByVal meldungscode As String)
        MyBase.New(String.Format("Die Meldung mit dem Code '{0}' wurde nicht in der Datenbank gefunden.", meldungscode))
    End Sub

End Class

#End Region

End Namespace
