Imports System.Text

Namespace Utility
''' <summary>
''' <see cref="InvalidOperationException"/>, die ausgelöst wird, wenn eine Operation mit einem dem Umfeld nicht angepassten Farbraum durchgeführt wird
''' </summary>
Public Class InvalidColorSpaceException
    Inherits InvalidOperationException

    Private _ExpectedColorSpace As String
    Private _ActualColorSpace As String

    ''' <summary>
    ''' Der von der Operation erwartete Farbraum
    ''' </summary>
    Public ReadOnly Property ExpectedColorSpace As String
        Get
            Return _ExpectedColorSpace
        End Get
    End Property

    ''' <summary>
    ''' Der Farbraum, der der Operation übergeben wurde
    ''' </summary>
    Public ReadOnly Property ActualColorSpace As String
        Get
            Return _ActualColorSpace
        End Get
    End Property

    ''' <summary>
    ''' Erstellt eine neue Instanz der <see cref="InvalidColorSpaceException"/>-Klasse
    ''' </summary>
    ''' <param name="message">Nachricht, die das Erstellen der Instanz auslöste</param>
    ''' <param name="expectedColorSpace">Der von der Operation erwartete Farbraum</param>
    Public Sub New(ByVal message As String, ByVal expectedColorSpace As String)
        ' The actual color space is Nothing, so the message gets no "Actual Color Space" line.
        Me.New(message, expectedColorSpace, Nothing)
    End Sub

    ''' <summary>
    ''' Erstellt eine neue Instanz der <see cref="InvalidColorSpaceException"/>-Klasse
    ''' </summary>
    ''' <param name="message">Nachricht, die das Erstellen der Instanz auslöste</param>
    ''' <param name="expectedColorSpace">Der von der Operation erwartete Farbraum</param>
    ''' <param name="actualColorSpace">Der der Operation tatsächlich übergebene, aber ungültige Farbraum</param>
    Public Sub New(ByVal message As String, ByVal expectedColorSpace As String, ByVal actualColorSpace As String)
        Me.New(message, expectedColorSpace, actualColorSpace, Nothing)
    End Sub

    ''' <summary>
    ''' Erstellt eine neue Instanz der <see cref="InvalidColorSpaceException"/>-Klasse
    ''' </summary>
    ''' <param name="message">Nachricht, die das Erstellen der Instanz auslöste</param>
    ''' <param name="expectedColorSpace">Der von der Operation erwartete Farbraum</param>
    ''' <param name="actualColorSpace">Der der Operation tatsächlich übergebene, aber ungültige Farbraum</param>
    ''' <param name="innerException">Exception, die unter Umständen zum Auslösen der <see cref="InvalidColorSpaceException"/> führte</param>
    Public Sub New(ByVal message As String, ByVal expectedColorSpace As String, ByVal actualColorSpace As String, ByVal innerException As Exception)
        ' The base Message is the composed text, not the bare message. The raw color space strings
        ' stay available in the two properties.
        MyBase.New(GetMessage(message, expectedColorSpace, actualColorSpace), innerException)
        _ExpectedColorSpace = expectedColorSpace
        _ActualColorSpace = actualColorSpace
    End Sub

    ''' <summary>
    ''' Builds the message, a blank line, and then one labelled line for each color space that is
    ''' not Nothing, empty or whitespace. For example, ("Bad input", "CMYK", Nothing) gives "Bad
    ''' input", a blank line, and "Expected Color Space: CMYK".
    ''' </summary>
    Private Shared Function GetMessage(ByVal message As String, ByVal expectedColorSpace As String, ByVal actualColorSpace As String) As String
        Dim sb As New StringBuilder
        With sb
            .AppendLine(message)
            .AppendLine()
            If String.IsNullOrWhiteSpace(expectedColorSpace) = False Then
                .Append("Expected Color Space: ")
                .AppendLine(expectedColorSpace)
            End If
            If String.IsNullOrWhiteSpace(actualColorSpace) = False Then
                .Append("Actual Color Space: ")
                .AppendLine(actualColorSpace)
            End If
        End With
        Return sb.ToString
    End Function

End Class
End Namespace
